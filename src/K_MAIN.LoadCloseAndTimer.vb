' Runs the main form's lifecycle: loading, confirmed closing, keyboard shortcuts, and a polling
' timer that starts and then watches the controller link. Load shows K_LOAD modally, restores the
' window position and menu rights, and then enables Timer_Main. While FormLoaded is False, the
' first tick runs every Init_ routine and sets FormLoaded. Later ticks with psw at 0 walk MainStep
' through 0–3 to read the controller type, serial and unit. Otherwise they blink the Trigger of
' the form that matches psw. Closing saves the position and user settings through USER_modified,
' then either ends the program or starts an updater.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Class K_MAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these buttons, and Setup_ToolTips gives them German
    ''' hints.
    ''' </summary>
    Public WithEvents cmdOpenProduct As System.Windows.Forms.Button
    Public WithEvents CmdExport As System.Windows.Forms.Button
    Public WithEvents CmdSave As System.Windows.Forms.Button

    ''' <summary>
    ''' On Error Resume Next makes any failing step below be skipped silently while loading
    ''' continues. The timer is stopped first so no tick can start before FormLoaded, psw and the
    ''' window position are set.
    ''' </summary>
    Private Sub K_MAIN_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Timer_Main.Enabled = False
        ProcValid = False
        FormLoaded = False
        psw = 0

        show_about = False
        ' K_LOAD runs modally and decides do_start. When do_start is False, End terminates the
        ' whole program before the main form appears.
        K_LOAD.ShowDialog()
        If do_start = False Then
            End
        End If

        'Selected Position of Main Form
        If MainTop < 1 Or MainLeft < 1 Then
            ' A stored position below 1 on either axis counts as unset. The current position is
            ' then kept and flagged so USER_Write stores it on close. Otherwise the saved position
            ' is restored.
            MainTop = Me.Top
            MainLeft = Me.Left
            USER_modified = True
        Else
            Me.Top = MainTop
            Me.Left = MainLeft
        End If
        Me.Text = " TELTEFEN 7.1"
        MainRight = Me.Left + Me.Width
        MainWidth = Me.Width
        MainHeight = Me.Height

        MScreen = Screen.PrimaryScreen.WorkingArea
        ' Caps height at 90 percent of the primary working area. For example, a 1040-pixel working
        ' area gives 936.
        MaxHeight = 0.9 * MScreen.Height
        ' AccessRight checks the user's power against levels 5 and 6 to decide whether the System
        ' and Update menus appear.
        MnuSystem.Visible = AccessRight(myUser.power, 5)
        MnuUpdate.Visible = AccessRight(myUser.power, 6)
        Chk_dPdt.Checked = Show_dPdt
        Setup_ToolTips()
        Me.Refresh()
        ' Enabling the timer here makes the first tick run the initialisation branch, because
        ' FormLoaded is still False.
        Timer_Main.Enabled = True

        Init_Panel(pnlCmds, False)
        Init_horizontal_Panel(pnlCmdCurve, False)

        TabMain.SelectedTab = TabInfo
    End Sub

    ''' <summary>
    ''' A pending update skips the confirmation, since rp is forced to Ok. Any other answer sets
    ''' e.Cancel and keeps the form open.
    ''' </summary>
    Private Sub K_MAIN_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim rp As MsgBoxResult
        If do_update Then
            rp = MsgBoxResult.Ok
        Else
            rp = MsgBox("Exit  TELTEFEN ?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel)
        End If

        If rp = MsgBoxResult.Ok Then
            Timer_Main.Enabled = False
            FormLoaded = False

            psw = prev_psw

            ' Position changes since load are flagged so that the write below persists them.
            If MainTop <> Me.Top Then
                MainTop = Me.Top
                USER_modified = True
            End If
            If MainLeft <> Me.Left Then
                MainLeft = Me.Left
                USER_modified = True
            End If
            ' Users with power other than 10 close communication, may update the key file when
            ' Check_Info allows, and save settings. Power 10 only restores the previous DefFile
            ' and DefPath when open_this_file was given, and then saves.
            If myUser.power <> 10 Then
                CommClose()
                If Not Kglobal.is_upgrade Then
                    If Check_Info() Then
                        KeyFile_Update(True, False, True, False, False, False, 0, 0, True)
                    End If
                End If
                If USER_modified Then USER_Write()
            Else
                If open_this_file <> "" Then
                    DefFile = prev_DefFile
                    DefPath = prev_DefPath
                    If USER_modified Then USER_Write() 'Save latest Open-file
                End If
            End If
            ' do_update is cleared before starting the updater, so a failed start followed by
            ' another close attempt shows the normal prompt. Update_c.exe is preferred, and when
            ' registered is 1 it gets the program name with a leading #. Update.exe is the
            ' fallback. End then terminates even if neither updater was found.
            If do_update Then
                do_update = False
                Try
                    Dim myProcess As Process
                    If System.IO.File.Exists(myPath & "Update_c.exe") Then
                        If registered = 1 Then
                            myProcess = System.Diagnostics.Process.Start(myPath & "Update_c.exe", "#TELTEFEN.exe")
                        Else
                            myProcess = System.Diagnostics.Process.Start(myPath & "Update_c.exe", "TELTEFEN.exe")
                        End If
                    ElseIf File.Exists(myPath & "Update.exe") Then
                        myProcess = System.Diagnostics.Process.Start(myPath & "Update.exe", "TELTEFEN.exe")
                    Else
                        MsgBox("'Update_c.exe' is missing !" & vbCrLf & vbCrLf & "please contact:  info@vendor.example", MsgBoxStyle.Exclamation)
                    End If
                    FormLoaded = False
                    End
                Catch ex As System.Exception
                    MsgBox("'Update_c.exe'" & vbCrLf & vbCrLf & ex.Message & " ...  ", MsgBoxStyle.Exclamation)
                    ' If Process.Start throws, End is never reached and the close is cancelled, so
                    ' the program stays open.
                    e.Cancel = True
                End Try
            Else
                End
            End If

        Else
            e.Cancel = True
        End If

    End Sub

    Protected Overrides Sub OnKeyDown(ByVal kea As KeyEventArgs)
        ' Keys are ignored until the first timer tick has finished initialisation.
        If Not FormLoaded Then Exit Sub
        Select Case kea.KeyCode
            Case Keys.Enter
                ' Enter advances to the next test only when cmdNext is visible. It does nothing
                ' while the comment box has focus, so typing there does not advance the test.
                If cmdNext.Visible And Not ProdText_comment.Focused Then
                    cmdNext_Click(cmdNext, New System.EventArgs())
                End If
            Case Keys.PageDown
                ' Page keys step through curves only on the curve tab and only when the matching
                ' button is visible.
                If TabMain.SelectedTab Is TabCurve And cmdNextCurve.Visible Then
                    cmdNextCurve_Click(cmdNextCurve, New System.EventArgs())
                End If
            Case Keys.PageUp
                If TabMain.SelectedTab Is TabCurve And cmdPreviousCurve.Visible Then
                    cmdPreviousCurve_Click(cmdPreviousCurve, New System.EventArgs())
                End If
        End Select
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Printing reuses the report menu handler rather than keeping its own logic.
        MnuShowReport_Click(MnuShowReport, New System.EventArgs())
    End Sub

    'Timer:  Check Serial ports, automatically restart if closed or not selected

    Private Sub Timer_Main_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer_Main.Tick
        ' The timer stops for the duration of the tick and is re-enabled at the end, so each
        ' interval counts from the end of the previous tick.
        Timer_Main.Enabled = False
        If FormLoaded Then
            ' Polling runs only while psw is 0 and MainStep is below 11. Setting MainStep to 11
            ' ends the identification sequence.
            If psw = 0 And MainStep < 11 Then
                If commState = 2 Or commState = 0 Then 'Ready or Partly ready
                    Select Case MainStep
                        Case 0
                            vx = "80" 'hex for 128
                            Call GetMem()
                            ' With commState 0, vw is replaced by a fixed value after the read. A
                            ' step advances only when comm is 1.
                            If commState = 0 Then vw = 39190
                            If comm = 1 Then
                                Dim sysName As String
                                ' Only the low 16 bits of vw are matched. Example: vw = 39190 lies
                                ' in 39189–39250, which gives Hardware 112 and "K332AN". 38672
                                ' gives 111 and "K332abs". Values outside the listed ranges give
                                ' 111 and "K332".
                                Select Case vw And &HFFFF
                                    Case 38672 '&H9710 for IP for K332abs
                                        Hardware = 111
                                        sysName = "K332abs"
                                    Case 39189 To 39250 '&H9915 to &H9952 for K332AN
                                        Hardware = 112
                                        sysName = "K332AN"
                                    Case 68 To 8274
                                        Hardware = 112
                                        sysName = "K332AN"
                                    Case Else
                                        Hardware = 111
                                        sysName = "K332"
                                End Select
                                sysName = sysName & " - " & IntegerToHex(vw)
                                ' ctrlsys is the controller name plus vw in hex. It is replaced
                                ' and flagged for saving only when it differs.
                                If ctrlsys <> sysName Then
                                    ctrlsys = sysName
                                    USER_modified = True
                                End If

                                ComIcon.Visible = False
                                MainStep = MainStep + 1
                            End If

                        Case 1
                            vx = "X"
                            n = 5
                            ' Steps 1–3 read X variables 5, 6 and 7 through GetVar. With commState
                            ' 0 they use fixed values 10, 1 and 12.
                            Call GetVar()
                            If commState = 0 Then vw = 10
                            If comm = 1 Then
                                iSerial_high = vw
                                MainStep = MainStep + 1
                            End If

                        Case 2
                            vx = "X"
                            n = 6
                            Call GetVar()
                            If commState = 0 Then vw = 1
                            If comm = 1 Then
                                iSerial_low = vw
                                MainStep = MainStep + 1
                            End If

                        Case 3
                            vx = "X"
                            n = 7
                            Call GetVar()
                            If commState = 0 Then vw = 12
                            If comm = 1 Then
                                iUnit = vw
                                If Ctrlsys_unit <> iUnit Then
                                    Ctrlsys_unit = iUnit
                                    USER_modified = True
                                End If
                                ' Example: high 10 and low 1 give 10000 * 10 + 1 = 100001.
                                Dim Serial As Integer = 10000 * iSerial_high + iSerial_low
                                If Ctrlsys_serial <> Serial Then
                                    Ctrlsys_serial = Serial
                                    USER_modified = True
                                End If
                                MainStep = 11
                            End If

                        Case 10
                            ' Step 10 is a retry wait. Once ComTime has passed, the next deadline
                            ' is set 2 seconds ahead and the sequence restarts at step 0.
                            If ComTime < Now.Ticks Then
                                ComTime = RealTime(2) 'retry every 2 sec
                                MainStep = 0
                            End If
                    End Select
                    ' This check reads comm after whichever step just ran. Starting from 0, the
                    ' icon appears on the third consecutive tick without comm = 1, after which
                    ' commCnt stays capped at 2. Any success resets the count and hides the icon.
                    If comm <> 1 Then
                        commCnt = commCnt + 1
                        If commCnt > 2 Then
                            commCnt = 2
                            ComIcon.Visible = True
                        End If
                    Else
                        commCnt = 0
                        ComIcon.Visible = False
                    End If
                End If

            ElseIf toggle_trigger Then
                ' When polling is not active, each tick flips toggle_trigger and paints the
                ' Trigger of the form matching psw gray, so it blinks at the timer rate. A psw
                ' with no case here only flips the flag.
                toggle_trigger = False
                Select Case psw
                    Case 30
                        K_COM.Trigger.BackColor = System.Drawing.Color.Gray
                    Case 130
                        K_SETUP.Trigger.BackColor = System.Drawing.Color.Gray
                    Case 50
                        K_IO.Trigger.BackColor = System.Drawing.Color.Gray
                    Case 80
                        K_NEXT.Trigger.BackColor = System.Drawing.Color.Gray
                    Case 160
                        K_VARS.Trigger.BackColor = System.Drawing.Color.Gray
                    Case 150
                        K_UPDATE.Trigger.BackColor = System.Drawing.Color.Gray
                End Select

            Else
                ' This is the yellow half of the same blink.
                toggle_trigger = True
                Select Case psw
                    Case 30
                        K_COM.Trigger.BackColor = System.Drawing.Color.Yellow
                    Case 130
                        K_SETUP.Trigger.BackColor = System.Drawing.Color.Yellow
                    Case 50
                        K_IO.Trigger.BackColor = System.Drawing.Color.Yellow
                    Case 80
                        K_NEXT.Trigger.BackColor = System.Drawing.Color.Yellow
                    Case 160
                        K_VARS.Trigger.BackColor = System.Drawing.Color.Yellow
                    Case 150
                        K_UPDATE.Trigger.BackColor = System.Drawing.Color.Yellow
                End Select

            End If
        Else
            ' This branch runs only while FormLoaded is False. The Init_ calls run in this order,
            ' then the product, key file and user bar are shown. Setting FormLoaded lets later
            ' ticks poll and enables the keyboard handler.
            ti = 0
            Init_Evaluation()
            Init_Procedures()
            Init_Results()
            Init_Table()
            Init_fgAudit()

            Init_Scale()
            Init_Screen_Curve()
            Init_Screen_Graph()
            Init_Report_Graph()

            Product_Start()
            Show_KeyFile()
            Show_sbUser()
            FormLoaded = True
        End If
        Timer_Main.Enabled = True
    End Sub

    Private Sub Setup_ToolTips()
        ' Tooltips are set only when HelpLang is 1, and the texts are German. For any other
        ' HelpLang the tooltips are left unchanged.
        If HelpLang = 1 Then
            ToolTip1.SetToolTip(pic_locked, " gesperrt ")
            ToolTip1.SetToolTip(pic_unlocked, " offen ")
            ToolTip1.SetToolTip(cmdNew, " neue Datei ")
            ToolTip1.SetToolTip(cmdOpen, " Datei öffnen, Liste nach Dateinamen ")
            ToolTip1.SetToolTip(cmdOpenProduct, " Datei öffnen, Liste nach Produkt ")
            ToolTip1.SetToolTip(CmdSave, " Datei speichern als ... ")
            ToolTip1.SetToolTip(CmdExport, " Export ")
            ToolTip1.SetToolTip(cmdPrint, " Bericht ")
            ToolTip1.SetToolTip(cmdNext, " nächster Versuch   (Eingabe-Taste) ")
            ToolTip1.SetToolTip(ComIcon, " keine Verbindung ... ")
            ToolTip1.SetToolTip(cmdEval_B, " beide Kanäle auswerten ")
            ToolTip1.SetToolTip(cmdEval_1, " nur Kanal (1) auswerten ")
            ToolTip1.SetToolTip(cmdEval_2, " nur Kanal (2) auswerten ")
            ToolTip1.SetToolTip(cmdEval_M, " manuelle Auswertung ")
            ToolTip1.SetToolTip(cmdOver, " Uebersichtsdarstellung ")
            ToolTip1.SetToolTip(cmdPart, " Ausschnitt anzeigen ")
            ToolTip1.SetToolTip(cmdNextCurve, " nächste Kurve ")
            ToolTip1.SetToolTip(cmdPreviousCurve, " vorhergehende Kurve ")
            sbp_User.ToolTipText = " Benutzer "
            sbp_Level.ToolTipText = " Berechtigung "
            sbp_Comm.ToolTipText = " Schnittstelle "
            sbp_Product.ToolTipText = " Produkt "
            sbp_Filename.ToolTipText = " Dateinamen "
        End If
    End Sub

End Class
