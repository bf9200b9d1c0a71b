''' <summary>File > Report (K_REP): the mask, its colours, page setup, copy page and print.</summary>
Public Class ReportTests

    ''' <summary>File > Report with the file's tests; act runs in K_REP once its pages are built.</summary>
    Private Shared Sub Report(ByVal act As Action(Of K_REP))
        UI.WhenShown(Of K_REP)(Sub(f)
                                   ' act runs only after the TabControl is visible, waiting up to
                                   ' 30 s for the pages to be built.
                                   UI.Pump_Until(Function() f.TabControl.Visible, 30000)
                                   act(f)
                                   f.Close()
                               End Sub)
        Global.TELTEFEN.My.MyProject.Forms.K_MAIN.MnuShowReport.PerformClick()
        Global.TELTEFEN.My.MyProject.Forms.K_REP = Nothing    ' disposed here with its dialogs, not by finalizers after the run
    End Sub

    Private Shared Sub Shipped_Mask()
        ' Stores a simulated test, then copies the shipped mask and sets RepPath and RepFile so
        ' the next report uses it.
        FilesTests.Simulated_Test()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TELTEFEN7_E.RTF"), myPath & "TELTEFEN7_E.RTF", True)
        RepPath = myPath
        RepFile = "TELTEFEN7_E.RTF"
    End Sub

    Private Shared Function Flag(ByVal name As String) As Reflection.FieldInfo
        ' Reads a non-public instance field of PageSetupDialog by name; GetField gives Nothing if
        ' no such field exists.
        Return GetType(PageSetupDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
    End Function

    <Fact>
    Public Sub Select_a_Mask_sets_the_mask_that_the_next_report_uses()
        UI.Run(Sub()
                   Shipped_Mask()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim other As String = UI.New_Folder()
                   ' The copy changes the title and puts a #RPMAX placeholder right after the
                   ' \'a7PMAX token, which the report must not show.
                   File.WriteAllText(other & "Other.rtf", File.ReadAllText(myPath & "TELTEFEN7_E.RTF").Replace("TELTEFEN test report", "Other mask report").Replace("\'a7PMAX Pmax:", "\'a7PMAX #RPMAX Pmax:"))
                   UI.Answer_FileDialog(main.OpenFileDialog, other.TrimEnd("\"c) & "/Other.rtf")
                   main.MnuMaskSelect.PerformClick()
                   Dim front As String = "", status As String = ""
                   Report(Sub(f)
                              front = f.TabControl.TabPages(0).Controls(0).Text
                              status = f.sb_mask.Text
                          End Sub)
                   Assert.Equal("Other.rtf", RepFile)
                   ' RepPath keeps the folder with a trailing "/".
                   Assert.Equal(other.TrimEnd("\"c) & "/", RepPath)
                   Assert.Contains("Other mask report", front)
                   Assert.DoesNotContain("RPMAX", front)    ' a placeholder right after a shown block's token
                   ' The mask name in the status bar is padded with three spaces on each side.
                   Assert.Equal("   Other.rtf   ", status)
               End Sub)
    End Sub

    <Fact>
    Public Sub Report_colours_and_margins_are_kept_in_USER_dat_and_Copy_puts_the_page_on_the_clipboard_as_RTF()
        UI.Run(Sub()
                   Shipped_Mask()
                   Dim rtf As String = "", copied As String = "", masktext As Integer
                   Report(Sub(f)
                              ' The private UpdateControls, called with red, picks that colour in
                              ' the dialog the mask-text button opens.
                              UI.Answer_Dialog(f.ColorDialog, Sub() f.ColorDialog.GetType.GetMethod("UpdateControls", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ColorDialog, New Object() {Color.Red}))
                              f.sb_masktext.PerformClick()
                              ' Changing the colour rebuilds the pages, so the test waits for the
                              ' TabControl again.
                              UI.Pump_Until(Function() f.TabControl.Visible, 30000)
                              masktext = f.sb_masktext.ForeColor.ToArgb
                              ' The private top-margin text box of the page setup dialog gets 25.
                              UI.Answer_Dialog(f.PageSetupDialog, Sub() CType(Flag("textbox_top").GetValue(f.PageSetupDialog), TextBox).Text = "25")
                              f.CmdPage.PerformClick()
                              UI.Answer_MsgBox(DialogResult.OK)
                              f.TabControl.SelectedIndex = 0      ' the front page, picked again after the rebuild (Mono leaves none selected)
                              f.CmdCopy.PerformClick()
                              rtf = CType(f.TabControl.TabPages(0).Controls(0), RichTextBox).Rtf
                              copied = Clipboard.GetText(TextDataFormat.Rtf)
                          End Sub)
                   Dim folder As String = myPath                 ' USER.dat written apart: this one has the interface Simulated
                   myPath = UI.New_Folder()
                   USER_Write()
                   ' Both values are zeroed before USER_Read, so the asserts see only what came
                   ' back from the file.
                   RepMskCol = 0 : MarginsTop = 0
                   USER_Read()
                   myPath = folder
                   Assert.Equal(Color.Red.ToArgb, masktext)
                   ' ToOle stores the colour as BGR, so red, ARGB FF0000, becomes 0x0000FF, i.e.
                   ' 255.
                   Assert.Equal(ColorTranslator.ToOle(Color.Red), RepMskCol)
                   ' 25 / 0.254 = 98.43, which CInt rounds to 98.
                   Assert.Equal(CInt(25 / 0.254), MarginsTop)
                   Assert.Equal("Page on the clipboard in Rtf format", UI.Last_MsgBox)
                   Assert.Equal(rtf, copied)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_offers_the_report_s_pages_to_the_printer()
        UI.Run(Sub()
                   Shipped_Mask()
                   Dim pages As Integer, range As String = ""
                   Report(Sub(f)
                              pages = f.TabControl.TabPages.Count
                              ' The printer settings' page range is read while the print dialog is
                              ' open, as "from-to".
                              UI.Answer_Dialog(f.PrintDialog, Sub() range = f.PrintDialog.PrinterSettings.FromPage & "-" & f.PrintDialog.PrinterSettings.ToPage)
                              f.CmdPrint.PerformClick()
                          End Sub)
                   ' The range must run from page 1 to the number of tab pages.
                   Assert.Equal("1-" & pages, range)
               End Sub)
    End Sub
End Class
