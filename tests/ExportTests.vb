''' <summary>
''' These tests check the K_EXPO export dialog on the info, table, audit, curve and graph tabs,
''' writing either to a text file or to the clipboard. Each export queues its dialog actions and
''' answers before the click that opens K_EXPO. Afterwards the My.Forms entry is set to Nothing, so
''' the next export gets a new form. Colours is shared with EvaluationTests and samples the colours
''' an image contains.
''' </summary>
Public Class ExportTests

    <Fact>
    Public Sub Export_writes_the_info_tab_to_a_text_file_with_the_chosen_quote_separator_and_header()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   main.TabMain.SelectedTab = main.TabInfo
                   Dim file As String = UI.New_Folder().TrimEnd("\"c) & "/info.txt"
                   UI.WhenShown(Of K_EXPO)(Sub(f)
                                               ' The expected first line is "product:";"..." with
                                               ' its value, so these indexes select double quotes
                                               ' with a semicolon separator.
                                               f.cboTextCode.SelectedIndex = 2
                                               f.cboDataCode.SelectedIndex = 1
                                               f.chk_Header.Checked = True
                                               UI.Answer_FileDialog(main.SaveFileDialog, file)
                                               f.cmdSave.PerformClick()
                                           End Sub)
                   main.CmdExport.PerformClick()
                   Global.TELTEFEN.My.MyProject.Forms.K_EXPO = Nothing    ' disposed here, not by the finalizer after the run
                   Dim lines As String() = IO.File.ReadAllLines(file)
                   Assert.Equal("""product:"";""" & main.ProdText_0.Text.Trim & """", lines(0))
                   ' Line index 3, the fourth line of the file, is expected to hold the file name.
                   Assert.Equal("""filename:"";""" & main.lbFile.Text.Trim & """", lines(3))
               End Sub)
    End Sub
    ''' <summary>File > Export of the tab in front to the clipboard, text (no quotes, tab, header) or image, answering "Data sent to clipboard".</summary>
    Private Shared Sub Export_To_Clipboard(ByVal tab As TabPage, ByVal image As Boolean)
        Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
        main.TabMain.SelectedTab = tab
        UI.WhenShown(Of K_EXPO)(Sub(f)
                                    f.cboTextCode.SelectedIndex = 0
                                    f.cboDataCode.SelectedIndex = 0
                                    f.chk_Header.Checked = True
                                    ' In a single-line If, both assignments after the colon run
                                    ' only when opt_text is enabled. Otherwise the dialog's own
                                    ' choice stands.
                                    If f.opt_text.Enabled Then f.opt_text.Checked = Not image : f.opt_image.Checked = image
                                    UI.Answer_MsgBox(DialogResult.OK)
                                    f.cmdClip.PerformClick()
                                End Sub)
        main.MnuExport.PerformClick()
        Global.TELTEFEN.My.MyProject.Forms.K_EXPO = Nothing
    End Sub

    <Fact>
    Public Sub Export_copies_the_table_the_audit_trail_and_the_curve_as_text()
        UI.Run(Sub()
                   FilesTests.Simulated_Test()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Export_To_Clipboard(main.TabTable, False)
                   ' Splitting with StringSplitOptions.None keeps empty entries. The newest test
                   ' row is therefore read three entries from the end, with two entries after it.
                   Dim table As String() = Clipboard.GetText().Split({vbNewLine}, StringSplitOptions.None)
                   Export_To_Clipboard(main.TabAudit, False)
                   Dim audit As String = Clipboard.GetText()
                   Export_To_Clipboard(main.TabCurve, False)
                   Dim curve As String() = Clipboard.GetText().Split({vbNewLine}, StringSplitOptions.None)
                   Assert.Equal(String.Join(vbTab, {"Test", "Series", "Conc", "Pm", "dP/dt", "Tv", "IE", "XPar", "Comment"}), table(0))
                   Dim newest As String() = table(table.Length - 3).Split(CChar(vbTab))
                   Assert.Equal(9, newest.Length)
                   Assert.Equal(CStr(Kglobal.TestCnt), newest(0).Trim)
                   Assert.Contains(vbTab & "New file created", audit)
                   Assert.Equal(String.Join(vbTab, {"time [ms]", "channel 1 [bar]", "channel 2 [bar]"}), curve(0))
                   ' The first curve row is expected at time 0.0, with sample 1 of each channel
                   ' divided by 100 and shown with two decimals.
                   Assert.Equal(String.Join(vbTab, {Format(0, "###0.0"), Format(Ktests(ti).pressure_1(1) / 100, "###0.00"), Format(Ktests(ti).pressure_2(1) / 100, "###0.00")}), curve(1))
                   ' The curve split is expected to give 1 header, 499 sample rows and 2 more
                   ' entries at the end.
                   Assert.Equal(1 + 499 + 2, curve.Length)
               End Sub)
    End Sub

    ''' <summary>The colours of the image the export puts on the clipboard.</summary>
    Friend Shared Function Colours(ByVal image As Image) As HashSet(Of Integer)
        ' A new Bitmap copy lets GetPixel work on any Image. Stepping by 4 in both directions
        ' samples one pixel in sixteen, so a 100 x 100 image gives 25 * 25 = 625 samples.
        Dim seen As New HashSet(Of Integer), bmp As New Bitmap(image)
        For x As Integer = 0 To bmp.Width - 1 Step 4
            For y As Integer = 0 To bmp.Height - 1 Step 4
                seen.Add(bmp.GetPixel(x, y).ToArgb)
            Next
        Next
        Return seen
    End Function

    <Fact>
    Public Sub Export_draws_the_curve_and_the_graph_as_images_for_the_clipboard()
        UI.Run(Sub()
                   FilesTests.Simulated_Test()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   ' Mono's clipboard gives no image back (GetImage is Nothing), so the image handed to it is checked
                   Export_To_Clipboard(main.TabCurve, True)
                   Dim curve As HashSet(Of Integer) = Colours(main.picPrint.Image)
                   Dim sent As String = UI.Last_MsgBox
                   Export_To_Clipboard(main.TabGraph, True)
                   Dim graph As HashSet(Of Integer) = Colours(main.picPrint.Image)
                   Assert.Equal("Data sent to clipboard ... ", sent)
                   ' More than two distinct sampled colours are required, so a blank or two-colour
                   ' image does not pass.
                   Assert.True(curve.Count > 2)
                   Assert.True(graph.Count > 2)
               End Sub)
    End Sub
End Class
