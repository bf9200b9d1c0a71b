' Shared helper routines used across the program's forms. Menu_Branch stores the main form's
' position and size, hides its command panel, opens one modal dialog chosen by a numeric code, and
' shows the panel again when the dialog closes. Most other members turn text read from files,
' grids or instruments into numbers, booleans, dates and hex values, and format values back into
' short display strings. GetShort, GetInteger and the IE helpers parse through GetDouble or
' GetSingle, so those two decide which decimal and thousands separators are accepted. fg_ReadDate
' and GetDaysExpired share one fixed sentinel date that stands for "never".
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility

Module K_SUBS


    ''' <summary>
    ''' bb selects the dialog to open. A code with no matching Case opens nothing, and the command
    ''' panel is simply shown again.
    ''' </summary>
    Public Sub Menu_Branch(ByVal bb As Short)

        ' gbl:select branch
        ' menu:open & close
        With K_MAIN
            ' The main form's position and size are saved into K_USER and K_GBL before any dialog
            ' opens, so each dialog can read the current geometry.
            K_USER.MainTop = .Top
            K_USER.MainLeft = .Left
            K_GBL.MainRight = .Left + .Width
            K_GBL.MainWidth = .Width
            K_GBL.MainHeight = .Height

            ' close Menu
            .pnlCmds.Visible = False
            ' Refresh repaints the form with the panel hidden before ShowDialog blocks this
            ' thread.
            .Refresh()
        End With

        ' Each ShowDialog is modal, so the code after End Select runs only after the chosen dialog
        ' closes.
        Select Case bb
            Case 25
                K_CCTR.ShowDialog()         ' control center
            Case 30
                K_COM.ShowDialog()          ' global instrument setup
            Case 35
                K_EXPO.ShowDialog()         ' export to EXCEL
            Case 50
                K_IO.ShowDialog()           ' direct command input / output
            Case 70
                K_MEAS.ShowDialog()         ' measuring panel
            Case 80
                K_NEXT.ShowDialog()         ' measuring plan
            Case 90
                K_OPEN.ShowDialog()         ' Open/Save instrument settings and results
            Case 100
                K_PART.ShowDialog()         ' recipe maintenance panel

            Case 40
                K_PROC.ShowDialog()         ' process diagram
            Case 110
                K_REP.ShowDialog()          ' report maintenance
            Case 130
                K_SETUP.ShowDialog()        ' hardware setup
            Case 160
                K_VARS.ShowDialog()         ' lines & variables
            Case 190
                E_ESTIM.ShowDialog()
            Case 150
                K_UPDATE.ShowDialog()       ' DB update

        End Select

        ' open menu
        K_MAIN.pnlCmds.Visible = True
        K_MAIN.Refresh()
    End Sub

    ''' <summary>
    ''' A blank item opens the user manual. Any other item is a file name relative to K_GBL.myPath.
    ''' </summary>
    Public Sub GetHelp(ByVal item As String)
        Dim myProc As New Process
        Try
            If Trim(item) = "" Then
                ' HelpLang 1 (cGerm) picks the German manual. Any other value picks English.
                If K_USER.HelpLang = 1 Then
                    item = "B000_070.pdf"   ' user manual GER
                Else
                    item = "B000_071.pdf"   ' user manual EN
                End If
            End If

            ' check access to help files
            item = Path.Combine(K_GBL.myPath, item)
            ' When the file is missing, the message shows the full combined path so the user can
            ' see where it was expected.
            If File.Exists(item) Then
                myProc.StartInfo.FileName = item
                myProc.Start()
            Else
                MsgBox(item & vbNewLine & vbNewLine & "file not found !", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Any exception while starting the process ends here, for example when no program is
            ' registered to open the file.
            MsgBox("Pdf-reader not installed ?", MsgBoxStyle.Question)
        End Try
    End Sub

    ''' <summary>
    ''' Bounds are inclusive. Example: nn = 5 with nmin = 0 and nmax = 3 returns False and shows
    ''' "what:" followed by "0 ... 3". nn = 3 returns True and shows nothing.
    ''' </summary>
    Public Function Check_Range(ByVal what As String, ByVal nn As Single, _
                                ByVal nmin As Single, ByVal nmax As Single) As Boolean
        On Error Resume Next

        Dim retv As Boolean = True
        If nn < nmin Then
            retv = False
        End If

        If nn > nmax Then
            retv = False
        End If

        If retv = False Then
            Dim txt1, temp1, temp2 As String
            temp1 = CStr(nmin)
            temp2 = CStr(nmax)
            txt1 = what & ":" & vbCr & temp1 & " ... " & temp2
            MsgBox(txt1, MsgBoxStyle.Information, "check:")
        End If
        Return retv

    End Function

    ''' <summary>
    ''' When ar = 0, only d1 is formatted as a short date plus short time. Any other ar formats the
    ''' span d1 - d2 as hours:minutes.
    ''' </summary>
    Function Conv_Date_Text(ByVal d1 As Date, ByVal d2 As Date, ByVal ar As Short) As String
        On Error Resume Next

        Dim cc As Integer, dd As Integer
        Dim txt1 As String, mySpan As TimeSpan
        If ar = 0 Then
            txt1 = VB6.Format(d1, "short date") & "  " & VB6.Format(d1, "short time")
        Else

            mySpan = d1.Subtract(d2)
            Dim tt As Double = mySpan.TotalMinutes
            If tt >= 1 Then
                ' CInt rounds the minutes to the nearest whole number. Example: 125.4 minutes
                ' gives 125, so cc = 2, dd = 5 and the text is "02:05". The "###00" pattern keeps
                ' at least two hour digits.
                cc = CInt(tt) \ 60
                dd = CInt(tt) - 60 * cc
                txt1 = VB6.Format(cc, "###00") & ":" & VB6.Format(dd, "00")
            Else
                ' Spans under one minute, negative spans included, are shown as "00:00".
                txt1 = "00:00"
            End If

        End If
        Return Trim(txt1)

    End Function

    ''' <summary>
    ''' Trims the input and ensures a trailing backslash. Example: "C:\data" becomes "C:\data\".
    ''' Empty or blank input returns "".
    ''' </summary>
    Public Function CreatePath(ByVal tx As String) As String
        On Error Resume Next

        ' appends a trailing backslash

        tx = Trim(tx)
        If tx <> "" Then
            If Right(tx, 1) <> "\" Then
                tx = tx & "\"
            End If
        End If
        Return tx

    End Function

    Function Bool_Read(ByVal txt As String) As Boolean
        txt = txt.ToUpperInvariant
        ' The German word WAHR counts as true as well. Any text containing TRUE in any letter case
        ' returns True. Everything else, empty text included, returns False.
        If InStr(txt, "WAHR") > 0 Then txt = "TRUE"
        If InStr(txt, "TRUE") > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Function Bool_Write(ByVal bb As Boolean) As String
        If bb Then
            ' The trailing space makes both results five characters long.
            Return "True "
        Else
            Return "False"
        End If
    End Function

    ''' <summary>
    ''' Nothing, or text that is not a date and does not contain NEVER, returns Nothing, which for a
    ''' DateTime is its default value (DateTime.MinValue). Text containing NEVER maps to the
    ''' sentinel date that GetDaysExpired reports as "never".
    ''' </summary>
    Function fg_ReadDate(ByRef value As Object) As DateTime
        If value Is Nothing Then Return Nothing
        If IsDate(value) Then Return CDate(value)
        If value.ToString.ToUpperInvariant.Contains("NEVER") Then Return #2/24/1947#
        Return Nothing
    End Function

    Function fg_ReadString(ByRef value As Object) As String
        If value Is Nothing Then Return ""
        Return Trim(value.ToString)
    End Function

    Public Function GetString(ByVal txt As String) As String
        Try
            ' remove  data marker from binary file
            If Len(txt) > 0 Then
                ' Asc reads the first character only. A leading NUL character marks an empty
                ' field, so the whole string is dropped.
                If Asc(Mid(txt, 1)) = 0 Then
                    txt = ""
                End If
            End If

            Return Trim(txt)

        Catch ex As Exception
            Return Trim(txt)
        End Try
    End Function

    Public Function GetDaysExpired(ByVal dd As Date) As String

        ' The sentinel date produced by fg_ReadDate for NEVER is checked first.
        If dd = #2/24/1947# Then Return "never"
        If dd > Now Then
            ' Only whole days are counted. Example: 2.7 days ahead gives "2 d". A date equal to or
            ' before Now gives "expired".
            Return (dd - Now).Days.ToString + " d"
        Else
            Return "expired"
        End If

    End Function

    ''' <summary>
    ''' Only 0 maps to "Simulated". Every other value, negative ones included, reports RS232.
    ''' </summary>
    Public Function GetInterfaceName(ByVal nn As Integer) As String
        Select Case nn
            Case 0 : Return "Simulated"
            Case Else : Return "RS232"
        End Select
    End Function

    Public Function GetSingle(ByVal txt As String) As Single
        Dim retv As Single = 0.0
        Try
            txt = txt.Trim
            If txt.Length > 0 Then
                ' When both separators are present, the commas are taken as thousands separators
                ' ("1,234.5" becomes "1234.5"). A lone comma is taken as the decimal mark ("3,5"
                ' becomes 3.5). An apostrophe is taken as a thousands separator ("1'234" becomes
                ' 1234).
                If txt.Contains(",") And txt.Contains(".") Then
                    txt = Replace(txt, ",", "")
                ElseIf txt.Contains(",") Then
                    txt = Replace(txt, ",", ".")
                ElseIf txt.Contains("'") Then
                    txt = Replace(txt, "'", "")
                End If
                ' Val always reads a dot as the decimal mark, whatever the culture. It stops at
                ' the first character it cannot use, so "2.5k" gives 2.5. Empty text returns 0.
                retv = CSng(Val(txt))
            End If
        Catch ex As Exception
        End Try
        Return retv
    End Function

    Public Function GetDouble(ByVal txt As String) As Double
        Dim retv As Double = 0.0
        txt = txt.Trim
        Try
            If txt.Length > 0 Then
                Dim ss As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
                ' Dots and commas both become the current culture's decimal separator, and percent
                ' signs are removed, so "12.5%" parses as 12.5. When TryParse fails, retv is set
                ' to 0.
                txt = Replace(Replace(txt, ".", ss), ",", ss)
                txt = Replace(txt, "%", "")
                Double.TryParse(txt, retv)
            End If
        Catch ex As Exception
        End Try
        Return retv
    End Function


    Public Function GetShort(ByVal txt As String) As Short
        Dim retv As Short = 0
        Try
            Dim dbl As Double = GetDouble(txt)
            ' Convert.ToInt16 rounds halves to the even neighbour (2.5 gives 2, 3.5 gives 4). An
            ' out-of-range value throws, and the catch leaves 0.
            retv = Convert.ToInt16(dbl)
        Catch ex As Exception
        End Try
        Return retv
    End Function

    Public Function GetInteger(ByVal txt As String) As Integer
        Dim retv As Integer = 0
        Try
            Dim dbl As Double = GetDouble(txt)
            ' Same rounding as GetShort. A value outside the Integer range throws, and the catch
            ' leaves 0.
            retv = Convert.ToInt32(dbl)
        Catch ex As Exception
        End Try
        Return retv
    End Function

    ''' <summary>
    ''' The number of decimals shrinks as the magnitude grows. Example: 150.6 gives "151", 12.34
    ''' gives "12.3" and 3.456 gives "3.46". Exactly 100 or 10 falls into the finer branch.
    ''' </summary>
    Public Function NumForm(ByVal nn As Double) As String

        Dim txt1 As String = ""
        Try
            If Math.Abs(nn) > 100 Then
                txt1 = VB6.Format(nn, "######0")
            ElseIf Math.Abs(nn) > 10 Then
                txt1 = VB6.Format(nn, "####0.0")
            Else
                txt1 = VB6.Format(nn, "###0.00")
            End If
        Catch ex As Exception
        End Try

        Return txt1

    End Function

    ''' <summary>
    ''' Same scheme as NumForm with the thresholds moved up tenfold. Example: 150.6 gives "150.6"
    ''' and 1500.4 gives "1500".
    ''' </summary>
    Public Function NumForm2(ByVal nn As Double) As String
        Dim txt1 As String = ""
        Try
            If Math.Abs(nn) > 1000 Then
                txt1 = VB6.Format(nn, "######0")
            ElseIf Math.Abs(nn) > 100 Then
                txt1 = VB6.Format(nn, "####0.0")
            Else
                txt1 = VB6.Format(nn, "###0.00")
            End If
        Catch ex As Exception
        End Try
        Return txt1
    End Function

    Public Function NumForm3(ByVal nn As Double) As String
        Dim txt1 As String = ""
        Try
            ' Whole numbers are shown without decimals. Other values are shown with one or two
            ' decimals, so 1.5 gives "1.5" and 1.25 gives "1.25". If CInt overflows for a huge nn,
            ' the catch returns "".
            If CInt(nn) = nn Then
                txt1 = VB6.Format(nn, "#####0")
            Else
                txt1 = VB6.Format(nn, "###0.0#")
            End If
        Catch ex As Exception
        End Try
        Return txt1

    End Function

    Public Function HexToByte(ByVal txt As String) As Byte
        Dim nn As Integer
        Dim buf(4) As Byte
        Try
            ' Only the last two hex digits are used. Example: "1AFF" gives "FF", which is 255.
            ' Invalid hex text returns Nothing, which is 0 for a Byte.
            txt = Right(txt, 2)
            nn = Convert.ToInt32(txt, 16)
            buf = BitConverter.GetBytes(nn)
            Return buf(0)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function HexToShort(ByVal txt As String) As Short
        Dim nn As Integer
        Dim retv As Short
        Dim buf(4) As Byte

        Try
            txt = Right(txt, 4)
            nn = Convert.ToInt32(txt, 16)
            buf = BitConverter.GetBytes(nn)
            ' The last four digits are read as an unsigned value, and the low two bytes are then
            ' taken as a signed Short. Example: "FFFF" gives 65535 and then -1. "7FFF" gives
            ' 32767.
            retv = BitConverter.ToInt16(buf, 0)
            Return retv
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function HexToInteger(ByVal txt As String) As Integer
        Dim nn As Long
        Dim retv As Integer
        Dim buf(8) As Byte

        Try
            txt = Right(txt, 8)
            nn = Convert.ToInt64(txt, 16)
            buf = BitConverter.GetBytes(nn)
            ' The last eight digits are parsed as a Long so "FFFFFFFF" does not overflow. Its low
            ' four bytes then give -1 as an Integer.
            retv = BitConverter.ToInt32(buf, 0)
            Return retv
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Function IntegerToHex(ByVal vv As Integer) As String
        Dim txt1 As String
        Try
            txt1 = Hex(vv)
            ' Hex of a negative Integer has eight digits, and only the last four are kept.
            ' Example: -1 gives "FFFF". Short results are not padded, so 10 gives "A".
            If txt1.Length > 4 Then
                Return Right(txt1, 4)
            Else
                Return txt1
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function Round_2(ByVal Mv As Single) As Single
        Dim Mt As Single
        Try
            ' Adding 0.5 and flooring rounds halves upward. Example: 0.125 gives 13 / 100 = 0.13,
            ' while -0.125 gives -12 / 100 = -0.12.
            Mt = CSng(Int(0.5 + Mv * 100)) / 100
            Return Mt
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Public Function Compare_Version(ByVal RefVer As String,
                                    ByVal ActVer As Short) As Boolean

        ' Test if ActVer >= RefVer

        On Error Resume Next
        ' ActVer is shown in hex, so its digits read as the two-digit groups of a version. A first
        ' group above 80 gets the prefix "19", and any other first group gets "20". Example:
        ' ActVer = &H2305 gives "202305". RefVer "2304" gives "202304", and the result is True.
        Dim txt1 As String = VB6.Format(Hex(ActVer), "0000")
        If Val(Left(txt1, 2)) > 80 Then
            txt1 = "19" + txt1
        Else
            txt1 = "20" + txt1
        End If

        Dim txt2 As String
        If Val(Left(RefVer, 2)) > 80 Then
            txt2 = "19" + RefVer
        Else
            txt2 = "20" + RefVer
        End If

        If Val(txt1) >= Val(txt2) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function UserCompare(ByVal User1 As String, ByVal Passw1 As String, _
                                ByVal User2 As String, ByVal Passw2 As String) As Boolean

        Dim Diff As Boolean = False
        ' A blank user or password on either side returns False before anything is compared.
        If User1.Trim = "" Then Return Diff
        If User2.Trim = "" Then Return Diff

        If Passw1.Trim = "" Then Return Diff
        If Passw2.Trim = "" Then Return Diff

        Try
            ' Both the user names and the passwords are compared trimmed and without regard to
            ' letter case.
            Diff = ((User1.Trim.ToUpperInvariant = User2.Trim.ToUpperInvariant) And _
                    (Passw1.Trim.ToUpperInvariant = Passw2.Trim.ToUpperInvariant))
        Catch ex As Exception

        End Try
        Return Diff

    End Function

    ' ===================
    ' time measuring subs
    ' ===================
    Public Function RealTime(ByVal add_Seconds As Double) As Long

        ' A DateTime tick is 100 ns, so one second is 10,000,000 ticks. The result is an absolute
        ' tick deadline that can be compared with Now.Ticks.
        Return (Now.Ticks + CLng(add_Seconds * 10000000))

    End Function

    Public Sub Wait_ms(ByVal ms As Long)

        Dim TT As DateTime = Now()
        ' One millisecond is 10,000 ticks. The loop keeps the calling thread busy until the
        ' deadline and processes no window messages meanwhile.
        Dim t1 As Long = TT.Ticks + ms * 10000
        Do
            TT = Now
        Loop Until TT.Ticks >= t1

    End Sub

    ''' <summary>
    ''' Returns True only when the user confirms a file. The chosen name and folder are then stored
    ''' in K_USER, and USER_modified is set.
    ''' </summary>
    Public Function Mask_Open_Dialog() As Boolean
        Mask_Open_Dialog = False
        Try
            With K_MAIN.OpenFileDialog
                .DefaultExt = "rtf"
                .Title = "Report - mask"
                .Filter = "mask  (*.rtf)|*.rtf"
                .FileName = K_USER.RepFile

                ' Falls back to K_GBL.myPath when RepPath is empty or does not exist.
                .InitialDirectory = CheckSetPath(K_USER.RepPath)

                If .ShowDialog() = DialogResult.OK Then
                    K_USER.RepFile = Path.GetFileName(.FileName)
                    ' The folder is taken as the full path with the file name removed, so it keeps
                    ' its trailing backslash.
                    K_USER.RepPath = Replace(Path.GetFullPath(.FileName), K_USER.RepFile, "")
                    Mask_Open_Dialog = True
                    K_USER.USER_modified = True
                End If
            End With
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns xPath only when it is non-empty and exists as a directory. Otherwise, or on any
    ''' exception, it returns K_GBL.myPath.
    ''' </summary>
    Function CheckSetPath(ByVal xPath As String) As String
        CheckSetPath = K_GBL.myPath
        Try
            If Len(xPath) > 0 Then
                If Directory.Exists(xPath) Then CheckSetPath = xPath
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' True only for a non-empty name of an existing file. A malformed path raises an exception
    ''' inside FileInfo, and the catch leaves False.
    ''' </summary>
    Function CheckFile(ByVal xFile As String) As Boolean
        CheckFile = False
        Try
            If Len(xFile) > 0 Then
                Dim fi As New FileInfo(xFile)
                If fi.Exists Then CheckFile = True
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Paints a vertical gradient the size of the panel into a bitmap and uses it as the panel's
    ''' background image. With topdown, gradientBegin is at the top. Otherwise the colours are
    ''' swapped. A panel with zero width or height makes the Bitmap constructor throw.
    ''' </summary>
    Public Sub Init_Panel(ByRef myPanel As Panel, ByVal topdown As Boolean)

        ' use graphics background
        Dim ht As Integer = myPanel.Height
        Dim wd As Integer = myPanel.Width
        Dim imageBmp As New Bitmap(wd, ht)
        Dim grafik As Graphics = Graphics.FromImage(imageBmp)
        Dim rect As New Rectangle(0, 0, wd, ht)
        If topdown Then
            Dim brush As New LinearGradientBrush(rect, _
                          gradientBegin, gradientEnd, LinearGradientMode.Vertical)
            grafik.FillRectangle(brush, rect)
            brush.Dispose()
        Else
            Dim brush As New LinearGradientBrush(rect, _
                          gradientEnd, gradientBegin, LinearGradientMode.Vertical)
            grafik.FillRectangle(brush, rect)
            brush.Dispose()
        End If
        grafik.Dispose()

        myPanel.BackgroundImage = imageBmp

    End Sub

    ''' <summary>
    ''' Same as Init_Panel, but the gradient runs left to right. When leftside_dark is True,
    ''' gradientEnd is the left colour.
    ''' </summary>
    Public Sub Init_horizontal_Panel(ByRef myPanel As Panel, ByVal leftside_dark As Boolean)

        ' use graphics background
        Dim ht As Integer = myPanel.Height
        Dim wd As Integer = myPanel.Width
        Dim imageBmp As New Bitmap(wd, ht)
        Dim grafik As Graphics = Graphics.FromImage(imageBmp)
        Dim rect As New Rectangle(0, 0, wd, ht)
        If leftside_dark Then
            Dim brush As New LinearGradientBrush(rect, _
                          gradientEnd, gradientBegin, LinearGradientMode.Horizontal)
            grafik.FillRectangle(brush, rect)
        Else
            Dim brush As New LinearGradientBrush(rect, _
                          gradientBegin, gradientEnd, LinearGradientMode.Horizontal)
            grafik.FillRectangle(brush, rect)
        End If

        myPanel.BackgroundImage = imageBmp

    End Sub

    ''' <summary>
    ''' Exponent 3 scales the mantissa by 1000 and -3 divides it by 1000. Any other exponent,
    ''' including the 1 that Convert_IE_to_IEexponent returns for unsuffixed text, leaves the
    ''' mantissa unscaled. Example: 5 with 3 gives 5000.
    ''' </summary>
    Public Function Get_IE_old(ByVal IEmantissa As Integer, ByVal IEexponent As Integer) As Single
        Dim iexp As Single = IEmantissa
        If IEexponent = 3 Then
            iexp *= 1000
        ElseIf IEexponent = -3 Then
            iexp /= 1000
        End If
        Return iexp
    End Function

    Public Function Get_IE_string(ByVal IE As Single) As String

        Dim retv As String
        ' Values below 0.001, negatives included, show as "0". Values below 1 are shown in
        ' thousandths with "m" (0.5 gives "500m"). Values from 1000 up use "k", with one decimal
        ' only when they are not whole thousands (2000 gives "2k", 2500 gives "2.5k").
        Select Case IE
            Case Is < 0.001F
                retv = "0"
            Case Is < 1.0F
                retv = Format(IE * 1000, "###0") & "m"
            Case Is < 1000.0F
                retv = Format(IE, "###0")
            Case Else
                Dim kk As Single = CInt(IE / 1000)
                Dim mm As Single = IE Mod 1000
                If mm = 0 Then
                    retv = Format(IE / 1000, "###0") & "k"
                Else
                    retv = Format(IE / 1000, "##0.0") & "k"
                End If
        End Select
        Return retv
    End Function

    Public Function Get_IE(ByVal IEtxt As String) As Single

        Dim retv As Single = 0.0
        Try
            Dim IE As Single = GetSingle(IEtxt)
            ' GetSingle stops reading at the suffix letter, so "2.5k" parses as 2.5 and then
            ' becomes 2500, and "500m" becomes 0.5. K is checked before M.
            If IEtxt.ToUpperInvariant.Contains("K") Then
                IE *= 1000
            ElseIf IEtxt.ToUpperInvariant.Contains("M") Then
                IE /= 1000
            End If
            retv = IE
        Catch ex As Exception
        End Try
        Return retv
    End Function

    Public Function Convert_IE_to_IEmantissa(ByVal IE As String) As Short
        Dim retv As Short
        Try
            ' Rounds the unsuffixed number to a Short, so "4k" gives 4. Unparsable text gives 0,
            ' and the overflow exception also leaves 0.
            retv = Convert.ToInt16(GetSingle(IE))
        Catch ex As Exception
        End Try
        Return retv
    End Function

    Public Function Convert_IE_to_IEexponent(ByVal IE As String) As Short
        Dim retv As Short
        ' Uses the same suffix letters as Get_IE and gives the exponent that Get_IE_old applies.
        If IE.ToUpperInvariant.Contains("K") Then
            retv = 3
        ElseIf IE.ToUpperInvariant.Contains("M") Then
            retv = -3
        Else
            retv = 1
        End If
        Return retv
    End Function

End Module
