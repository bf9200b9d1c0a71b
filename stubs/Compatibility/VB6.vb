' Stand-in for Microsoft.VisualBasic.Compatibility (the VB6 compatibility library, not to be had here):
' only the two members that TELTEFEN calls, VB6.Format and VB6.FontChangeBold.
Imports System.Drawing
Imports System.Text.RegularExpressions

Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        ''' <summary>VB6's Format for the patterns TELTEFEN passes, handed on to Strings.Format.</summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            ' next to a day or a year, "mm" is the month
            If TypeOf Expression Is Date AndAlso Style.ToLower().Contains("mm") AndAlso Not Style.ToLower().Contains("h") Then
                Style = Style.ToLower().Replace("mm", "MM")
            End If
            ' a numeric string is formatted as its number
            If TypeOf Expression Is String AndAlso IsNumeric(Expression) Then Expression = CDbl(Expression)
            ' a number given a named date or time format is a date serial, as in VB6
            If IsNumeric(Expression) AndAlso Regex.IsMatch(Style, "^(general|long|medium|short) (date|time)$", RegexOptions.IgnoreCase) Then Expression = Date.FromOADate(CDbl(Expression))
            ' "E-#0": the exponent takes as many digits as it needs
            Style = Regex.Replace(Style, "([Ee][+-])#+", "$1")
            Dim text As String = Strings.Format(Expression, Style)
            ' "###.###" keeps its decimal point where no decimals are left
            Dim sep As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            If IsNumeric(Expression) AndAlso Regex.IsMatch(Style, "^#*\.#+$") AndAlso Not text.Contains(sep) Then text &= sep
            Return text
        End Function

        Public Function FontChangeBold(ByVal CurrFont As Font, ByVal Bold As Boolean) As Font
            Dim style As FontStyle = If(Bold, CurrFont.Style Or FontStyle.Bold, CurrFont.Style And Not FontStyle.Bold)
            Return New Font(CurrFont, style)
        End Function
    End Module
End Namespace
