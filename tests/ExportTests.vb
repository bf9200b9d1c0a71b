Public Class ExportTests

    <Fact>
    Public Sub Export_writes_the_info_tab_to_a_text_file_with_the_chosen_quote_separator_and_header()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   main.TabMain.SelectedTab = main.TabInfo
                   Dim file As String = UI.New_Folder().TrimEnd("\"c) & "/info.txt"
                   UI.WhenShown(Of K_EXPO)(Sub(f)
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
                   Assert.Equal("""filename:"";""" & main.lbFile.Text.Trim & """", lines(3))
               End Sub)
    End Sub
End Class
