Option Strict Off
Option Explicit On
''' <summary>
''' Settings and user management: the settings that K_USER keeps in USER.dat, the users 1 to 9 and
''' the access rights AR(power row, task). Opened by K_LOAD; OK saves with USER_Write.
''' </summary>
Friend Class K_SETT
    Inherits System.Windows.Forms.Form

    Dim prev_psw As Short

    ' rows of fgSett
    Private Const rPlant As Integer = 0
    Private Const rSite As Integer = 1
    Private Const rHelpLang As Integer = 2
    Private Const rInterface As Integer = 3
    Private Const rCOM As Integer = 4
    Private Const rVessel As Integer = 5
    Private Const rSensor As Integer = 6
    Private Const rVessel_serial As Integer = 7
    Private Const rVessel_unit As Integer = 8
    Private Const rVessel_date As Integer = 9
    Private Const rCtrlsys_date As Integer = 10
    Private Const rNozzle As Integer = 11
    Private Const rOrigin As Integer = 12
    Private Const rIgniters As Integer = 13
    Private Const rRecFactor As Integer = 14

    ' columns of fgUsers
    Private Const cName As Integer = 1
    Private Const cSignature As Integer = 2
    Private Const cPower As Integer = 3
    Private Const cActivated As Integer = 4
    Private Const cAutomatic As Integer = 5
    Private Const cReset As Integer = 6

    ' the values a click steps through, by row of fgSett
    Private ReadOnly Choices As New Dictionary(Of Integer, String()) From {
        {rHelpLang, {"English", "German"}},
        {rInterface, {GetInterfaceName(0), GetInterfaceName(1)}},
        {rVessel, {"20-l-sphere", "1m3 - vessel"}},
        {rSensor, {"piezoelectric", "absolute"}}}
    ''' <summary>
    ''' Power stepping in fgUsers cycles through this array in order, and its last entry 0 is the
    ''' step after pViewer. Powers_Row maps every fgRights row except iSetup to Powers(pr - 1).
    ''' </summary>
    Private ReadOnly Powers() As Short = {power.pAdministrator, power.pService, power.pSupervisor, power.pOperator, power.pViewer, 0}

    Private Sub K_SETT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' psw is switched to psw_sett only while this form is open; FormClosing puts the saved
        ' value back, whether the form closes by OK, Cancel or Escape.
        prev_psw = psw
        psw = psw_sett
        Init_Panel(pnlCmd, False)
        Show_Settings()
        Show_Users()
        Show_Rights()
        ' Settings stay editable for the Setup power, for a user with the SystemSettings right, or
        ' while Plant still contains "?". Read_Settings stores "?" for an empty plant, so an
        ' unnamed plant keeps this grid open to anyone.
        fgSett.ReadOnly = Not (myUser.power = power.pSetup Or Plant.Contains("?") Or AccessRight(myUser.power, task.SystemSettings))
        fgUsers.ReadOnly = Not AccessRight(myUser.power, task.UserManagement)
    End Sub

    Private Sub K_SETT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        psw = prev_psw
    End Sub

    Private Sub Show_Settings()
        With fgSett
            .Columns.Clear()
            .Columns.Add("cSetting", "Setting")
            .Columns.Add("cValue", "Value")
            ' The name column is never editable. Only column 1 holds values, which Sett_Value
            ' reads.
            .Columns(0).ReadOnly = True
            .Columns(0).Width = 200
            .Columns(1).Width = 400
            .Rows.Clear()
            ' Rows are added in the order of the r constants, because Sett_Value, Choices and the
            ' click handler address rows by those constants. A new row must get its constant and
            ' its position together.
            .Rows.Add("Plant", Plant)
            .Rows.Add("Site", sSite)
            ' Choice rows show option 1 only for the second value (cGerm, V1m3, absolute) and
            ' option 0 for anything else. Read_Settings maps the text back the same way.
            .Rows.Add("Help language", Choices(rHelpLang)(If(HelpLang = cGerm, 1, 0)))
            .Rows.Add("Interface", GetInterfaceName(InterfaceNo))
            .Rows.Add("COM port", COM_No)
            .Rows.Add("Vessel", Choices(rVessel)(If(Vessel = V1m3, 1, 0)))
            .Rows.Add("Sensor", Choices(rSensor)(If(Sensor = absolute, 1, 0)))
            .Rows.Add("Vessel serial number", Vessel_serial)
            .Rows.Add("Vessel unit", Vessel_unit)
            .Rows.Add("Vessel date", Date_Text(Vessel_date))
            .Rows.Add("Control system date", Date_Text(Ctrlsys_date))
            .Rows.Add("Dispersion nozzle", nozzle)
            .Rows.Add("Origin", origin)
            .Rows.Add("Igniters", igniters)
            .Rows.Add("Recovery factor", RecFactor)
            ' Choice cells cannot be typed into; they change only by the stepping in
            ' fgSett_CellClick.
            For Each ix As Integer In Choices.Keys
                .Rows(ix).Cells(1).ReadOnly = True
            Next
        End With
    End Sub

    Private Sub Show_Users()
        With fgUsers
            .Columns.Clear()
            For Each col As String In New String() {"No", "User name", "Signature", "Power", "Activated", "Automatic", "Reset password"}
                ' Column names drop the spaces, for example "cUsername" or "cResetpassword". Code
                ' addresses the columns by index, and the c constants follow this header order.
                .Columns.Add("c" & col.Replace(" ", ""), col)
            Next
            .Columns(0).ReadOnly = True
            .Columns(0).Width = 40
            ' Power and the three True/False columns are read-only so they change only by
            ' clicking. This keeps their text within what Read_Power and Bool_Read understand.
            .Columns(cPower).ReadOnly = True
            .Columns(cActivated).ReadOnly = True
            .Columns(cAutomatic).ReadOnly = True
            .Columns(cReset).ReadOnly = True
            .Rows.Clear()
            ' Grid row ii shows allUser(ii) for users 0 to 9. Reset password always starts as
            ' False, so a reset happens only when it is clicked in this session.
            For ii As Integer = 0 To 9
                .Rows.Add(ii, allUser(ii).username, allUser(ii).signature, GetAuthorizationName(allUser(ii).power), _
                          Bool_Write(allUser(ii).activated), Bool_Write(allUser(ii).automatic), Bool_Write(False))
            Next
            ' the built-in Setup user is not edited here
            .Rows(0).ReadOnly = True
        End With
    End Sub

    Private Sub Show_Rights()
        With fgRights
            .Columns.Clear()
            .Columns.Add("cPower", "Power")
            ' Column 0 holds the power name, and Cells(ts) addresses the task columns by task
            ' value. This relies on task values running from 1 upward without gaps.
            For ts As Integer = task.NewTests To task.AccessRights
                .Columns.Add("c" & ts, [Enum].GetName(GetType(task), ts))
            Next
            .ReadOnly = True
            .Rows.Clear()
            ' Rows(pr) is read right after each Rows.Add, so row indexes must equal the power row
            ' numbers starting at iSetup.
            For pr As Integer = iSetup To iViewer
                .Rows.Add(GetAuthorizationName(Powers_Row(pr)))
                For ts As Integer = task.NewTests To task.AccessRights
                    .Rows(pr).Cells(ts).Value = Bool_Write(AR(pr, ts))
                Next
            Next
        End With
    End Sub

    Private Function Powers_Row(ByVal pr As Integer) As Short
        If pr = iSetup Then Return power.pSetup
        Return Powers(pr - 1)
    End Function

    Private Function Date_Text(ByVal d As Date) As String
        ' Dates before 1900, such as an unset Date, show as an empty cell instead of year 1.
        If d.Year < 1900 Then Return ""
        Return Format(d, "short date")
    End Function

    ' A click on a choice, power or True/False cell steps it to the next value.
    Private Sub fgSett_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles fgSett.CellClick
        ' Only value cells of rows listed in Choices react to a click. Clicks on the header (row
        ' -1) or on the name column do nothing.
        If fgSett.ReadOnly Or e.ColumnIndex <> 1 Or Not Choices.ContainsKey(e.RowIndex) Then Exit Sub
        Dim opts() As String = Choices(e.RowIndex)
        With fgSett.Rows(e.RowIndex).Cells(1)
            ' The next option is the current text's index plus one, wrapped around. "German" at
            ' index 1 gives (1 + 1) Mod 2 = 0, which is "English". Unknown text has IndexOf -1, so
            ' it becomes option 0.
            .Value = opts((Array.IndexOf(opts, fg_ReadString(.Value)) + 1) Mod opts.Length)
        End With
    End Sub

    Private Sub fgUsers_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles fgUsers.CellClick
        ' Row index below 1 skips the header and the Setup user in row 0.
        If fgUsers.ReadOnly Or e.RowIndex < 1 Then Exit Sub
        With fgUsers.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Select Case e.ColumnIndex
                Case cActivated, cAutomatic, cReset
                    .Value = Bool_Write(Not Bool_Read(fg_ReadString(.Value)))
                ' Read_Power gives the index of the current power, and the next index wraps:
                ' pViewer at 4 becomes 0 (index 5), then (5 + 1) Mod 6 = 0 is pAdministrator. Row
                ' 1 is left unchanged.
                Case cPower
                    ' user 1 is always the administrator (USER_Read)
                    If e.RowIndex > 1 Then .Value = GetAuthorizationName(Powers((Read_Power(.Value) + 1) Mod Powers.Length))
            End Select
        End With
    End Sub

    Private Sub fgRights_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles fgRights.CellClick
        ' fgRights is ReadOnly only against typing; values are set in code here. Clicks are
        ' honoured only with the AccessRights right, the same test that makes cmdOK read them
        ' back.
        If Not AccessRight(myUser.power, task.AccessRights) Or e.RowIndex < 0 Or e.ColumnIndex < 1 Then Exit Sub
        With fgRights.Rows(e.RowIndex).Cells(e.ColumnIndex)
            .Value = Bool_Write(Not Bool_Read(fg_ReadString(.Value)))
        End With
    End Sub

    ' index in Powers of the power named in a cell
    Private Function Read_Power(ByVal value As Object) As Integer
        For ix As Integer = 0 To Powers.Length - 1
            If GetAuthorizationName(Powers(ix)) = fg_ReadString(value) Then Return ix
        Next
        ' Text that matches no power name counts as the last entry, power 0.
        Return Powers.Length - 1
    End Function

    Private Function Sett_Value(ByVal row As Integer) As String
        Return fg_ReadString(fgSett.Rows(row).Cells(1).Value)
    End Function

    Private Function Read_Settings() As Boolean
        ' Both range checks run before any global is assigned. If one fails, OK leaves every
        ' setting, user and right as it was and the form stays open.
        If Not Check_Range("COM port", GetInteger(Sett_Value(rCOM)), 1, 99) Then Return False
        If Not Check_Range("Recovery factor", GetInteger(Sett_Value(rRecFactor)), 50, 1000) Then Return False
        Plant = Sett_Value(rPlant)
        ' An empty plant becomes "?", which on the next load opens the settings grid again.
        If Plant = "" Then Plant = "?"
        sSite = Sett_Value(rSite)
        HelpLang = If(Sett_Value(rHelpLang) = Choices(rHelpLang)(1), cGerm, cEngl)
        ' Any interface text other than name 0 is stored as interface 1.
        InterfaceNo = If(Sett_Value(rInterface) = GetInterfaceName(0), 0, 1)
        COM_No = GetInteger(Sett_Value(rCOM))
        Vessel = If(Sett_Value(rVessel) = Choices(rVessel)(1), V1m3, V20L)
        Sensor = If(Sett_Value(rSensor) = Choices(rSensor)(1), absolute, piezoelectric)
        Vessel_serial = GetInteger(Sett_Value(rVessel_serial))
        Vessel_unit = GetInteger(Sett_Value(rVessel_unit))
        Vessel_date = fg_ReadDate(Sett_Value(rVessel_date))
        Ctrlsys_date = fg_ReadDate(Sett_Value(rCtrlsys_date))
        nozzle = Sett_Value(rNozzle)
        origin = Sett_Value(rOrigin)
        igniters = Sett_Value(rIgniters)
        ' RecFactor is read as a Short only after the check has limited it to 50 to 1000.
        RecFactor = GetShort(Sett_Value(rRecFactor))
        Return True
    End Function

    Private Sub Read_Users()
        ' Only users 1 to 9 are written back; user 0 stays as loaded.
        For ii As Integer = 1 To 9
            With fgUsers.Rows(ii)
                allUser(ii).username = fg_ReadString(.Cells(cName).Value)
                allUser(ii).signature = fg_ReadString(.Cells(cSignature).Value)
                ' User 1 keeps its stored power because the grid never lets it change.
                If ii > 1 Then allUser(ii).power = Powers(Read_Power(.Cells(cPower).Value))
                allUser(ii).activated = Bool_Read(fg_ReadString(.Cells(cActivated).Value))
                allUser(ii).automatic = Bool_Read(fg_ReadString(.Cells(cAutomatic).Value))
                ' a reset user is new again and sets a password at the next login
                If Bool_Read(fg_ReadString(.Cells(cReset).Value)) Or allUser(ii).username = "" Then
                    ' A user whose name was emptied is also cleared, so the password does not
                    ' carry over when the slot gets a new name.
                    allUser(ii).password = ""
                    allUser(ii).status = cUserNew
                End If
            End With
        Next
    End Sub

    Private Sub Read_Rights()
        For pr As Integer = iSetup To iViewer
            For ts As Integer = task.NewTests To task.AccessRights
                ' Every power row, including Setup, is copied back from the grid text.
                AR(pr, ts) = Bool_Read(fg_ReadString(fgRights.Rows(pr).Cells(ts).Value))
            Next
        Next
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Steps run in order: settings first, because a failed range check must stop the method
        ' before users or rights are read and before USER_Write saves anything.
        If Not fgSett.ReadOnly Then
            If Not Read_Settings() Then Exit Sub
        End If
        If Not fgUsers.ReadOnly Then Read_Users()
        If AccessRight(myUser.power, task.AccessRights) Then Read_Rights()
        ' USER_Write stores the whole state, including parts that were read-only here and are
        ' unchanged.
        USER_Write()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Edits live only in the grids until OK, so closing without reading them discards them.
        Me.Close()
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal kea As System.Windows.Forms.KeyEventArgs)
        ' Escape closes like Cancel, without saving.
        If kea.KeyCode = System.Windows.Forms.Keys.Escape Then Close()
    End Sub
End Class
