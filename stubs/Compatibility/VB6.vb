' Stand-in for Microsoft.VisualBasic.Compatibility (the VB6 compatibility library, not to be had here):
' only the two members that TELTEFEN calls, VB6.Format and VB6.FontChangeBold.
Imports System.Drawing

Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        ''' <summary>VB6's Format: "mm" next to a day or year is the month; the rest as Strings.Format.</summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If TypeOf Expression Is Date AndAlso Style.ToLower().Contains("mm") AndAlso Not Style.ToLower().Contains("h") Then
                Style = Style.ToLower().Replace("mm", "MM")
            End If
            Return Strings.Format(Expression, Style)
        End Function

        Public Function FontChangeBold(ByVal CurrFont As Font, ByVal Bold As Boolean) As Font
            Dim style As FontStyle = If(Bold, CurrFont.Style Or FontStyle.Bold, CurrFont.Style And Not FontStyle.Bold)
            Return New Font(CurrFont, style)
        End Function
    End Module
End Namespace
