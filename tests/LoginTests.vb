''' <summary>
''' Drives the login form K_LOAD and the settings form K_SETT against a USER.dat in a new folder for
''' each test. The first login in an empty folder shows K_SETT. Set_Plant_And_Operator fills it with
''' the plant, interface 0 and user row 2, then confirms with OK. A second UI.Login in the same
''' folder then reads those entries back. Type_Login fills in name and password and clicks Login, so
''' calling it twice takes a new user through the password confirmation. The asserts read shared
''' state (Plant, allUser, myUser, InterfaceNo, do_start), and each test's own lambda closes K_LOAD.
''' </summary>
Public Class LoginTests

    ''' <summary>In K_SETT: Plant, Simulated and user 2 (name, signature, Operator, activated).</summary>
    Private Shared Sub Set_Plant_And_Operator(ByVal f As K_SETT, ByVal signature As String)
        f.fgSett.Rows(0).Cells(1).Value = "Lab 1"
        f.fgSett.Rows(3).Cells(1).Value = GetInterfaceName(0)
        With f.fgUsers.Rows(2)
            ' Columns 1 to 4 of user row 2 take the name, signature, authorization name and
            ' activation flag, the flag in the text form Bool_Write gives.
            .Cells(1).Value = "Op"
            .Cells(2).Value = signature
            .Cells(3).Value = GetAuthorizationName(power.pOperator)
            .Cells(4).Value = Bool_Write(True)
        End With
        ' The tests find these entries later in Plant, InterfaceNo and allUser(2) after USER.dat
        ' is read again.
        f.cmdOK.PerformClick()
    End Sub

    Private Shared Sub Type_Login(ByVal name As String, ByVal password As String)
        With Global.TELTEFEN.My.MyProject.Forms.K_LOAD
            .txtUser.Text = name
            .txtPassword.Text = password
            .cmdLogin.PerformClick()
        End With
    End Sub

    <Fact>
    Public Sub First_start_writes_USER_dat_and_offers_the_Setup_user_the_settings()
        UI.Run(Sub()
                   Dim dir As String = UI.New_Folder()
                   Dim shownTo As String = ""
                   UI.WhenShown(Of K_SETT)(Sub(f)
                                               ' Records whom the settings were offered to, as
                                               ' name/power, while K_SETT is still open.
                                               shownTo = myUser.username & "/" & myUser.power
                                               f.Close()
                                               UI.Later(300, Sub() Global.TELTEFEN.My.MyProject.Forms.K_LOAD.Close())
                                           End Sub)
                   UI.Login(dir)
                   Assert.Equal("New/50", shownTo)
                   ' Even a first-start USER.dat is asserted at exactly 9000 bytes.
                   Assert.Equal(9000, New FileInfo(dir & "USER.dat").Length)
                   ' K_SETT was closed without OK, so Plant stays "?" and do_start stays False.
                   Assert.Equal("?", Plant)
                   Assert.False(do_start)
               End Sub)
    End Sub

    <Fact>
    Public Sub Setup_creates_an_operator_who_sets_a_password_at_the_next_login_and_starts()
        UI.Run(Sub()
                   Dim dir As String = UI.New_Folder()
                   UI.WhenShown(Of K_SETT)(Sub(f)
                                               Set_Plant_And_Operator(f, "OP")
                                               UI.Later(300, Sub() Global.TELTEFEN.My.MyProject.Forms.K_LOAD.Close())
                                           End Sub)
                   UI.Login(dir)

                   ' next start: everything comes from USER.dat
                   Plant = ""
                   ' Clearing Plant and user 2's name means the asserted values can only come from
                   ' reading USER.dat on the second login.
                   allUser(2).username = ""
                   Dim statuses As New List(Of Short)
                   Dim note As String = ""
                   Dim startShown As Boolean
                   ' The status is recorded before the first login attempt, after it and after the
                   ' second. Expected values: cUserNew, then cUserConfirmPassword (the note asks
                   ' to confirm), then cUserActive. The name is typed as "op" although "Op" was
                   ' stored.
                   UI.Later(800, Sub()
                                     statuses.Add(allUser(2).status)
                                     Type_Login("op", "abcd")
                                     statuses.Add(myUser.status)
                                     note = Global.TELTEFEN.My.MyProject.Forms.K_LOAD.lbNote.Text
                                     Type_Login("op", "abcd")
                                     statuses.Add(myUser.status)
                                     startShown = Global.TELTEFEN.My.MyProject.Forms.K_LOAD.cmdStart.Visible
                                     ' Clicking Start is what the do_start assertion checks.
                                     Global.TELTEFEN.My.MyProject.Forms.K_LOAD.cmdStart.PerformClick()
                                 End Sub)
                   UI.Login(dir)
                   Assert.Equal("Lab 1", Plant)
                   Assert.Equal(New Short() {cUserNew, cUserConfirmPassword, cUserActive}, statuses.ToArray)
                   Assert.Contains("confirm", note)
                   Assert.True(startShown)
                   Assert.True(do_start)
                   Assert.Equal(0, InterfaceNo)
                   Assert.Equal("abcd", allUser(2).password)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_user_without_signature_cannot_log_in()
        UI.Run(Sub()
                   Dim dir As String = UI.New_Folder()
                   ' Starts as True, so the assertion also fails if the lambda never runs.
                   Dim startShown As Boolean = True
                   UI.WhenShown(Of K_SETT)(Sub(f)
                                               Set_Plant_And_Operator(f, "")
                                               UI.Later(300, Sub()
                                                                 Type_Login("Op", "abcd")
                                                                 startShown = Global.TELTEFEN.My.MyProject.Forms.K_LOAD.pnlStart.Visible
                                                                 Global.TELTEFEN.My.MyProject.Forms.K_LOAD.Close()
                                                             End Sub)
                                           End Sub)
                   UI.Login(dir)
                   Assert.False(startShown)
                   ' A user without a signature keeps status 0 after the login attempt.
                   Assert.Equal(0, allUser(2).status)
                   Assert.False(do_start)
               End Sub)
    End Sub
End Class
