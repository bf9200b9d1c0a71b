''' <summary>The jobs that the shipped files serve: SimCurve.dat, the report mask and the manuals.</summary>
Public Class FilesTests

    ''' <summary>Next test with the interface Simulated, from the shipped SimCurve.dat.</summary>
    Friend Shared Sub Simulated_Test()
        ' Communication is closed before InterfaceNo changes and opened again after it, so
        ' CommOpen runs with interface 0, which the summary calls Simulated.
        Device.Main_Window()
        CommClose()
        InterfaceNo = 0
        CommOpen()
        ' The True argument overwrites a SimCurve.dat left in myPath by an earlier test, where a
        ' plain copy would throw.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SimCurve.dat"), myPath & "SimCurve.dat", True)
        Device.Next_Test()
    End Sub

    <Fact>
    Public Sub Simulated_next_test_stores_a_test_from_SimCurve_dat()
        UI.Run(Sub()
                   Simulated_Test()
                   ' SimCurve record 2 (dust), scaled by Adapt_simulated_curve by up to +20 %
                   Assert.InRange(Ktests(Kglobal.TestCnt).C1_Pex, SimCurve(2).C1_Pex, 1.2! * SimCurve(2).C1_Pex)
                   Assert.True(Ktests(Kglobal.TestCnt).valid)
                   ' Collects the trimmed text of every non-empty cPm cell of the main table, so
                   ' the stored Pm can be looked up in the same one-decimal form the grid shows.
                   Dim pm As New List(Of String)
                   For Each r As DataGridViewRow In Global.TELTEFEN.My.MyProject.Forms.K_MAIN.fgTable.Rows
                       If r.Cells(cPm).Value IsNot Nothing Then pm.Add(r.Cells(cPm).Value.ToString.Trim)
                   Next
                   ' "#0.0" keeps exactly one decimal and at least one leading digit, e.g. 12
                   ' becomes "12.0" and 0.5 becomes "0.5".
                   Assert.Contains(Format(Ktests(Kglobal.TestCnt).Pm, "#0.0"), pm)
               End Sub)
    End Sub

    <Fact>
    Public Sub Report_with_the_shipped_mask_shows_the_file_s_values()
        UI.Run(Sub()
                   Simulated_Test()
                   File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TELTEFEN7_E.RTF"), myPath & "TELTEFEN7_E.RTF", True)
                   Global.TELTEFEN.My.MyProject.Forms.K_MAIN.ProdText_0.Text = "Maize starch"
                   Dim pages As New Dictionary(Of String, String)
                   UI.WhenShown(Of K_REP)(Sub(f)
                                              ' The condition asks for more than three tab pages,
                                              ' because Frontpage, Tests 1 and Audit 1 must all
                                              ' exist before their text is read.
                                              UI.Pump_Until(Function() f.TabControl.TabPages.Count > 3, 30000)
                                              For Each tp As TabPage In f.TabControl.TabPages
                                                  ' Each page's text is stored under its trimmed tab
                                                  ' title, and a later page with the same title would
                                                  ' replace the earlier entry.
                                                  pages(tp.Text.Trim) = tp.Controls(0).Text
                                              Next
                                              f.Close()
                                          End Sub)
                   Global.TELTEFEN.My.MyProject.Forms.K_MAIN.cmdPrint.PerformClick()
                   ' Setting the default instance to Nothing disposes the closed report form, so
                   ' the next report gets a new K_REP.
                   Global.TELTEFEN.My.MyProject.Forms.K_REP = Nothing
                   Assert.Contains("Maize starch", pages("Frontpage"))
                   Assert.Contains("Pmax:", pages("Frontpage"))
                   ' The Pex value must stand between a space and a tab, so a longer number that
                   ' merely contains it does not count as a match.
                   Assert.Contains(" " & Format(Ktests(Kglobal.TestCnt).Pex, "#0.0") & " " & vbTab, pages("Tests 1"))
                   Assert.Contains("New file created", pages("Audit 1"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Help_finds_the_manual_of_the_help_language()
        UI.Run(Sub()
                   myPath = UI.New_Folder()
                   ' Only the German manual is copied into the new folder.
                   File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Help_Manual_D), myPath & Help_Manual_D)
                   For Each lang As Integer In {cGerm, cEngl}
                       HelpLang = lang
                       ' Last_MsgBox is cleared before each language, so the check below reads
                       ' only the message from that language's GetHelp.
                       UI.Last_MsgBox = ""
                       UI.Answer_MsgBox(DialogResult.OK)
                       GetHelp("")
                       UI.Pump(300)
                       If lang = cGerm Then Assert.DoesNotContain("not found", UI.Last_MsgBox)
                   Next
                   ' only the German manual is there, so the English one is missing
                   Assert.Contains(Help_Manual_E & vbNewLine & vbNewLine & "file not found", UI.Last_MsgBox)
               End Sub)
    End Sub
End Class
