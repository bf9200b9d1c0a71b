' Designer half of the main form: the constructor builds its controls through InitializeComponent,
' Dispose releases the designer's component container, and fields hold the timer, menu items and
' private state.
Option Strict Off
Option Explicit On
Partial Friend Class K_MAIN
  Inherits System.Windows.Forms.Form

# Region "Windows Form Designer generated code "

     <System.Diagnostics.DebuggerNonUserCode()> _
     Public Sub New()
       ' The base Form must be constructed before InitializeComponent adds controls to it.
       MyBase.New()
       'This call is required by the Windows Form Designer.
       InitializeComponent()
     End Sub
     'Form overrides dispose to clean up the component list.
     <System.Diagnostics.DebuggerNonUserCode()> _
     Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
       ' Managed components are released only on explicit disposal, not when called from a
       ' finalizer.
       If Disposing Then
         ' components stays Nothing when the designer created no container-owned components.
         If Not components Is Nothing Then
           components.Dispose()
         End If
       End If
       ' Base disposal runs in both paths, after the component list is released.
       MyBase.Dispose(Disposing)
     End Sub
     'Required by the Windows Form Designer
     Public WithEvents Timer_Main As System.Windows.Forms.Timer
     Public WithEvents MnuNew As System.Windows.Forms.ToolStripMenuItem
     Public WithEvents MnuOpen As System.Windows.Forms.ToolStripMenuItem
     Public WithEvents MnuSep10 As System.Windows.Forms.ToolStripSeparator
     Public WithEvents MnuExit2 As System.Windows.Forms.ToolStripMenuItem
     Public WithEvents MnuFile As System.Windows.Forms.ToolStripMenuItem
     Public WithEvents MnuSep3 As System.Windows.Forms.ToolStripSeparator
     Public WithEvents MnuQuiescent As System.Windows.Forms.ToolStripMenuItem
     Public WithEvents MnuTools As System.Windows.Forms.ToolStripMenuItem
     Public WithEvents MnuTeltefen As System.Windows.Forms.ToolStripMenuItem
     Public WithEvents MnuSep6 As System.Windows.Forms.ToolStripSeparator
     Public WithEvents MnuVariables As System.Windows.Forms.ToolStripMenuItem
     Public WithEvents MnuSystem As System.Windows.Forms.ToolStripMenuItem
     Public WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
     Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
# End Region

     Private MainStep As Integer = 0
     ''' <summary>
     ''' Field initializers run before the constructor body, so this records the tick count at the
     ''' moment the form is constructed.
     ''' </summary>
     Private ComTime As Long = Now.Ticks
     Private FormLoaded As Boolean = False
     Private ProcValid As Boolean = False
End Class
