Imports System.Threading

''' <summary>
''' The controller stand-in on a pseudo-terminal linked as COM1 into a program folder, as
''' stubs/Controller/run starts it; and the main window started once against it with RS232.
''' </summary>
Friend Class Device
    Private ReadOnly Line As Process
    Private Stand_in As Process
    Private ReadOnly Folder As String

    Public Sub New(ByVal dir As String)
        Folder = dir.TrimEnd("\"c)
        Line = Process.Start("socat", "pty,raw,echo=0,link=" & Folder & "/COM1 pty,raw,echo=0,link=" & Folder & "/controller")
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                             [Stop]()
                                                             If Not Line.HasExited Then Line.Kill()
                                                         End Sub
        Do Until File.Exists(Folder & "/COM1") And File.Exists(Folder & "/controller")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>(Re)starts the stand-in with the given arguments (--pex=, --faulty).</summary>
    Public Sub Start(Optional ByVal args As String = "")
        [Stop]()
        Stand_in = Process.Start("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Controller.exe") & " " & Folder & "/controller " & args)
        Thread.Sleep(500)
    End Sub

    Public Sub [Stop]()
        If Stand_in IsNot Nothing AndAlso Not Stand_in.HasExited Then Stand_in.Kill() : Stand_in.WaitForExit()
    End Sub

    Private Shared Main_Line As Device

    ''' <summary>
    ''' The program as its users start it with RS232 on COM1: K_MAIN shows K_LOAD, the Setup user
    ''' names the administrator in K_SETT, who logs in (password twice) and starts.
    ''' </summary>
    Public Shared Function Main_Window() As Device
        If Main_Line IsNot Nothing Then
            ' other tests share the program's modules: its folder, settings, administrator and
            ' port come back, and the file the window has open stays
            Dim file As String = DefFile, folder As String = DefPath
            myPath = Main_Line.Folder & "\"
            Environment.CurrentDirectory = Main_Line.Folder
            USER_Read()
            myUser = allUser.First(Function(u) u.username.Trim = "Ad")
            Global.TELTEFEN.My.MyProject.Forms.K_MAIN.Refresh_Info()
            DefFile = file
            DefPath = folder
            CommClose()
            CommOpen()
            Global.TELTEFEN.My.MyProject.Forms.K_MAIN.Show()
            Return Main_Line
        End If
        Dim dir As String = UI.New_Folder()
        Main_Line = New Device(dir)
        Main_Line.Start()
        show_about = False
        do_start = False
        Global.TELTEFEN.My.MyProject.Forms.K_LOAD = Nothing
        AddHandler Global.TELTEFEN.My.MyProject.Forms.K_LOAD.Load, Sub()
                                                        myPath = dir
                                                        Environment.CurrentDirectory = dir
                                                    End Sub
        UI.WhenShown(Of K_SETT)(Sub(f)
                                    f.fgSett.Rows(0).Cells(1).Value = "Lab 1"
                                    f.fgUsers.Rows(1).Cells(1).Value = "Ad"
                                    f.fgUsers.Rows(1).Cells(2).Value = "AD"
                                    f.cmdOK.PerformClick()
                                    UI.Later(500, Sub()
                                                      With Global.TELTEFEN.My.MyProject.Forms.K_LOAD
                                                          For k As Integer = 1 To 2
                                                              .txtUser.Text = "Ad"
                                                              .txtPassword.Text = "abcd"
                                                              .cmdLogin.PerformClick()
                                                          Next
                                                          .cmdStart.PerformClick()
                                                      End With
                                                  End Sub)
                                End Sub)
        Global.TELTEFEN.My.MyProject.Forms.K_MAIN.Show()
        UI.Pump_Until(Function() Ctrlsys_serial <> 0, 30000)
        USER_Write()
        Return Main_Line
    End Function

    ''' <summary>Next test as a user runs it: series 1, tv 60 ms, 500 g/m3, Start, OK.</summary>
    Public Shared Sub Next_Test()
        UI.WhenShown(Of K_NEXT)(Sub(f)
                                    f.cboSeries.Text = "1"
                                    f.cboTv.Text = "60"
                                    f.cbogm3.Text = "500"
                                    UI.Pump_Until(Function() f.cmdStart.Visible, 5000)
                                    UI.Answer_MsgBox(DialogResult.OK)
                                    f.cmdStart.PerformClick()
                                    UI.Pump_Until(Function() Not f.Visible, 60000)
                                End Sub)
        Global.TELTEFEN.My.MyProject.Forms.K_MAIN.cmdNext.PerformClick()
    End Sub
End Class
