Partial Class K_MAIN
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "


    ''' <summary>
    ''' These fields are Public, unlike the Friend ones, so code in other assemblies can reach them.
    ''' Narrowing them to Friend breaks any such caller.
    ''' </summary>
    Public WithEvents GrField0 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Being WithEvents, assigning another control to this field moves any Handles-clause handlers
    ''' from the old instance to the new one, and assigning Nothing detaches them.
    ''' </summary>
    Public WithEvents ProdText_comment As System.Windows.Forms.TextBox
    Public WithEvents ProdLabel_10 As System.Windows.Forms.Label
    Public WithEvents fr_Info As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' ProdText_1 to ProdText_5 are separate fields rather than an array, so code that picks one by
    ''' number has to map each number to its field itself.
    ''' </summary>
    Public WithEvents ProdText_1 As System.Windows.Forms.TextBox
    Public WithEvents ProdText_2 As System.Windows.Forms.TextBox
    Public WithEvents ProdText_3 As System.Windows.Forms.TextBox
    Public WithEvents ProdText_4 As System.Windows.Forms.TextBox
    Public WithEvents ProdText_5 As System.Windows.Forms.TextBox
    Public WithEvents ProdLabel_5 As System.Windows.Forms.Label
    Public WithEvents ProdLabel_4 As System.Windows.Forms.Label
    Public WithEvents ProdLabel_3 As System.Windows.Forms.Label
    Public WithEvents ProdLabel_2 As System.Windows.Forms.Label
    Public WithEvents ProdLabel_1 As System.Windows.Forms.Label
    Public WithEvents fr_Product As System.Windows.Forms.GroupBox
    Public WithEvents ProdText_0 As System.Windows.Forms.TextBox
    Public WithEvents ProdLabel_0 As System.Windows.Forms.Label
    Public WithEvents pnlCmds As System.Windows.Forms.Panel
    ''' <summary>
    ''' A handler subscribes to these buttons by naming the field in its Handles clause, so renaming
    ''' a field breaks that clause at compile time.
    ''' </summary>
    Public WithEvents cmdOpen As System.Windows.Forms.Button
    Public WithEvents cmdNew As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdNext As System.Windows.Forms.Button
    Public WithEvents fr_Tested As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Like every field here, these Labels hold Nothing until assigned, so reading their Text
    ''' before that throws NullReferenceException.
    ''' </summary>
    Public WithEvents lb_tested As System.Windows.Forms.Label
    Public WithEvents lb_created As System.Windows.Forms.Label
    Public WithEvents lb_filename As System.Windows.Forms.Label
    Public WithEvents lb_status As System.Windows.Forms.Label
    Public WithEvents ComIcon As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Being Public and writable, these fields let outside code swap the TextBox instance itself,
    ''' not only its Text.
    ''' </summary>
    Public WithEvents txtPlant As System.Windows.Forms.TextBox
    Public WithEvents txtSite As System.Windows.Forms.TextBox
#End Region
End Class
