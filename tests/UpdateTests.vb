''' <summary>
''' Exercises the update flow end to end against a local source folder. Source builds a folder whose
''' Update.txt lists one file and its version, Run_Update drives the K_UPDATE form through Check and
''' Install, and Record reads the resulting Update.dat entry. The shared fields myPath and do_update
''' are set before the run and checked afterwards.
''' </summary>
Public Class UpdateTests

    ''' <summary>An update source folder offering TELTEFEN7_E.rtf in the given version.</summary>
    Private Shared Function Source(ByVal version As String) As String
        ' The trailing backslash is trimmed so Path.Combine builds clean paths under the folder.
        Dim src As String = UI.New_Folder().TrimEnd("\"c)
        Directory.CreateDirectory(Path.Combine(src, "TELTEFEN_7"))
        File.WriteAllText(Path.Combine(src, "TELTEFEN_7", "Update.txt"), "TELTEFEN7_E.rtf " & version & vbCrLf)
        File.WriteAllText(Path.Combine(src, "TELTEFEN_7", "TELTEFEN7_E.rtf"), "{\rtf1 new mask}")
        Return src
    End Function

    ''' <summary>Help > Update: Check, the steps Timer_Main triggers, then Install where it is offered.</summary>
    Private Shared Function Run_Update(ByVal dir As String, ByVal src As String) As Boolean
        Dim offered As Boolean
        myPath = dir
        do_update = False
        ' The callback is registered before Menu_Branch(150) opens the form, so it must come first
        ' or nothing would click the buttons.
        UI.WhenShown(Of K_UPDATE)(Sub(f)
                                      f.txtSource.Text = src
                                      f.chkFtp.Checked = False
                                      f.cmdCheck.PerformClick()
                                      ' Alternating the Trigger colour yellow and gray six times
                                      ' stands in for the steps Timer_Main triggers, as the
                                      ' summary says.
                                      For k As Integer = 1 To 6
                                          f.Trigger.BackColor = If(k Mod 2 = 0, Drawing.Color.Gray, Drawing.Color.Yellow)
                                      Next
                                      ' Whether Install is enabled is the only signal the caller
                                      ' gets that a newer file was offered.
                                      offered = f.cmdInstall.Enabled
                                      If offered Then f.cmdInstall.PerformClick() Else f.Close()
                                  End Sub)
        Menu_Branch(150)
        Return offered
    End Function

    Private Shared Function Record(ByVal name As String) As UpdateStruct
        ' Update.dat is re-read on each call so the record reflects the run just made; myFile is
        ' searched from index 1 to last_myFile.
        Update_Read_File()
        For i As Integer = 1 To last_myFile
            If myFile(i).Filename = name Then Return myFile(i)
        Next
        Throw New Exception(name & " not in Update.dat")
    End Function

    <Fact>
    Public Sub A_newer_file_offered_is_downloaded_recorded_and_the_update_handed_on()
        UI.Run(Sub()
                   Dim dir As String = UI.New_Folder()
                   Assert.True(Run_Update(dir, Source("2701")))
                   ' New_Folder's result is joined without a separator, so it ends with one.
                   Assert.Equal("{\rtf1 new mask}", File.ReadAllText(dir & "Update\TELTEFEN7_E.rtf"))
                   Dim rec As UpdateStruct = Record("TELTEFEN7_E.rtf")
                   ' The version text "2701" from Update.txt lands in NewVer as the hex value
                   ' &H2701.
                   Assert.Equal(&H2701S, rec.NewVer)
                   Assert.Equal(1S, rec.Downloaded)
                   Assert.Equal(&H903S, rec.ActVer)
                   Assert.True(do_update)
               End Sub)
    End Sub

    <Fact>
    Public Sub Nothing_newer_offered_downloads_nothing()
        UI.Run(Sub()
                   Dim dir As String = UI.New_Folder()
                   ' "0903" equals the ActVer of &H903 seen in the first test, so nothing counts
                   ' as newer.
                   Assert.False(Run_Update(dir, Source("0903")))
                   Assert.False(Directory.Exists(dir & "Update"))
                   Assert.Equal(0S, Record("TELTEFEN7_E.rtf").Downloaded)
                   Assert.False(do_update)
               End Sub)
    End Sub
End Class
