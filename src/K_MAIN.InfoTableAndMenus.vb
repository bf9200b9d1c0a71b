' Part of the main form class: it fills the info tab, status bar, test grid and procedure list
' from the shared state (Kinfo, Kglobal, Kproc, Ktests and the current indexes fs and ti) and
' routes menu and button clicks onward, mostly to Menu_Branch with a numeric code. Show_KeyFile is
' the central redraw: it clears the test grid, lets Refresh_Procedures settle fs and ti, adds the
' grid rows, then refreshes curve, audit, info, buttons and status bar. The grid handlers change a
' test's fields, re-run the evaluation and write the change with KeyFile_Update. Every handler
' returns while FormLoaded is False, and handlers clear it during their own refresh so that events
' raised by that refresh are ignored. Init_Procedures must run before Refresh_Procedures, because
' it sets the row height the latter uses.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.IO

Partial Friend Class K_MAIN
    Inherits System.Windows.Forms.Form
#Region "Refresh"
    ''' <summary>
    ''' Copies the Kinfo fields and Kproduct into the info tab, then decides one gray-out state from
    ''' the file status and the user's rights, and applies it as one colour and one read-only flag
    ''' to every plant, site and product field. For example, on an unlocked file a user without
    ''' right 3 still gets GrayOut True: the fields become read-only and the locked icon is shown.
    ''' </summary>
    Public Sub Refresh_Info()

        Dim BackColor As System.Drawing.Color
        Dim GrayOut As Boolean

        Dim TmpPath As String = Kinfo(1)
        Dim TmpDef As String = Kinfo(2)

        If TmpDef.Length > 0 And TmpPath <> TmpDef Then
            lbFile.Text = " " & TmpPath
        Else
            lbFile.Text = " " & TmpPath
        End If
        ' The "d-MMM-yyyy" pattern gives the day without a leading zero and the month as an
        ' abbreviated name in the current culture.
        lbDate.Text = " " & Format(Kglobal.init_date, "d-MMM-yyyy")

        lbDate.BackColor = LMixGray
        lbFile.BackColor = LMixGray
        lbStatus.BackColor = LMixGray
        ' Kinfo slots 3 and 4 feed plant and site, and slots 5 to 9 feed product fields 1 to 5.
        ' Field 0 shows Kproduct itself.
        txtPlant.Text = " " & Kinfo(3)
        txtSite.Text = " " & Kinfo(4)
        ProdText_0.Text = Kproduct
        ProdText_1.Text = Kinfo(5)
        ProdText_2.Text = Kinfo(6)
        ProdText_3.Text = Kinfo(7)
        ProdText_4.Text = Kinfo(8)
        ProdText_5.Text = Kinfo(9)
        ProdText_comment.Text = Kinfo_to_Comment()

        ' Upgrade (TELTEFEN6) files change only the status text; the lock alone decides gray-out here.
        If Kglobal.is_upgrade = True And Kglobal.locked = True Then
            lbStatus.Text = " TELTEFEN6 file, locked"
            BackColor = LMixGray
            GrayOut = True
        ElseIf Kglobal.is_upgrade = True Then
            lbStatus.Text = " TELTEFEN6 file, unlocked"
            BackColor = white
            GrayOut = False
        ElseIf Kglobal.locked = True Then
            lbStatus.Text = " locked"
            BackColor = LMixGray
            GrayOut = True
        Else
            lbStatus.Text = " unlocked"
            BackColor = white
            GrayOut = False
        End If
        ' Checked after the status branches, so a missing right 3 overrides the unlocked cases and
        ' grays out the fields on any file.
        If AccessRight(myUser.power, 3) = False Then
            BackColor = LMixGray
            GrayOut = True
        End If

        ' With GrayOut False and no right 4, the current-procedure menu keeps whatever Enabled
        ' state it already had.
        If GrayOut Then
            MnuProcedures_current.Enabled = False
        Else
            If AccessRight(myUser.power, 4) Then MnuProcedures_current.Enabled = True
        End If
        ' Creating a new procedure depends only on right 4, not on the lock or the gray-out state.
        MnuProcedures_new.Enabled = AccessRight(myUser.power, 4)

        ' Exactly one of the two lock icons is visible, and it follows the gray-out state rather
        ' than the lock flag alone.
        pic_locked.Visible = GrayOut
        pic_unlocked.Visible = Not GrayOut

        txtPlant.BackColor = BackColor
        pnlPlant.BackColor = BackColor
        txtPlant.ReadOnly = GrayOut
        txtSite.BackColor = BackColor
        pnlSite.BackColor = BackColor
        txtSite.ReadOnly = GrayOut

        pnlProd_0.BackColor = BackColor
        pnlProd_1.BackColor = BackColor
        pnlProd_2.BackColor = BackColor
        pnlProd_3.BackColor = BackColor
        pnlProd_4.BackColor = BackColor
        pnlProd_5.BackColor = BackColor
        pnlComment.BackColor = BackColor

        ProdText_0.BackColor = BackColor
        ProdText_1.BackColor = BackColor
        ProdText_2.BackColor = BackColor
        ProdText_3.BackColor = BackColor
        ProdText_4.BackColor = BackColor
        ProdText_5.BackColor = BackColor
        ProdText_comment.BackColor = BackColor

        ProdText_0.ReadOnly = GrayOut
        ProdText_1.ReadOnly = GrayOut
        ProdText_2.ReadOnly = GrayOut
        ProdText_3.ReadOnly = GrayOut
        ProdText_4.ReadOnly = GrayOut
        ProdText_5.ReadOnly = GrayOut
        ProdText_comment.ReadOnly = GrayOut

    End Sub
    ''' <summary>
    ''' Shows commands by the user's rights. The next-test button is hidden on any locked file,
    ''' whatever the rights.
    ''' </summary>
    Public Sub Refresh_Buttons()

        If Kglobal.locked = True Then
            cmdNext.Visible = False
        Else
            cmdNext.Visible = AccessRight(myUser.power, 1)
        End If

        ' The audit tab keeps a caption only for files with audit that are not upgrade files.
        ' Show_KeyFile also leaves that tab when it redraws.
        If Kglobal.with_audit = True And Kglobal.is_upgrade = False Then
            TabAudit.Text = "        Audit        "
        Else
            TabAudit.Text = ""
        End If

        ' Right 2 gates saving, IO, communication, new and open together, on both the menus and
        ' the toolbar buttons.
        MnuSave.Visible = AccessRight(myUser.power, 2)
        CmdSave.Visible = AccessRight(myUser.power, 2)
        MnuIO.Visible = AccessRight(myUser.power, 2)
        MnuCom.Visible = AccessRight(myUser.power, 2)
        MnuNew.Visible = AccessRight(myUser.power, 2)
        cmdNew.Visible = AccessRight(myUser.power, 2)
        MnuOpen.Visible = AccessRight(myUser.power, 2)
        cmdOpen.Visible = AccessRight(myUser.power, 2)
        MnuOpenProduct.Visible = AccessRight(myUser.power, 2)
        cmdOpenProduct.Visible = AccessRight(myUser.power, 2)


    End Sub
    ''' <summary>
    ''' Rebuilds the whole display for the loaded file. On Error Resume Next lets a failing step
    ''' fall through to the next one, so the grid is still made visible and ProcValid still ends
    ''' True.
    ''' </summary>
    Public Sub Show_KeyFile()

        On Error Resume Next

        ProcValid = False
        fgTable.Visible = False
        fgTable.Rows.Clear()

        ' When FailNo is not zero, only the product label is cleared and the test grid stays
        ' empty.
        If FailNo = 0 Then

            sbp_Product.Text = Kproduct.Trim

            ' Refresh_Procedures runs first because it settles fs, and may change ti, before test
            ' rows are filtered by procedure. The header must also exist before Add_test_row adds
            ' rows.
            Refresh_Procedures()
            Refresh_Evaluation()

            Refresh_Table_Header()
            Procedure_Evaluation()

            ' If the current test already belongs to procedure fs and is valid, it stays current.
            ' Otherwise ti becomes the procedure's stored TestAct if that test is among the rows
            ' added, and stays 0 if it is not. For example, fs = 2 with TestAct = 5 and test 5
            ' valid in procedure 2 gives ti = 5.
            If Ktests(ti).Proc_No = fs And Ktests(ti).valid = True Then
                If Kglobal.TestCnt > 0 Then
                    ' Tests are indexed from 1 to Kglobal.TestCnt. Only valid tests of the current
                    ' procedure get a row.
                    For i As Short = 1 To Kglobal.TestCnt
                        If Ktests(i).Proc_No = fs And Ktests(i).valid = True Then Add_test_row(i)
                    Next i
                End If
            Else
                ti = 0
                If Kglobal.TestCnt > 0 Then
                    For i As Short = 1 To Kglobal.TestCnt
                        If Ktests(i).Proc_No = fs And Ktests(i).valid = True Then
                            If Kproc(fs).TestAct = i Then ti = i
                            Add_test_row(i)
                        End If
                    Next i
                End If
            End If

            ' Curve selection runs after ti is final, so it uses the test that the grid now marks
            ' as current.
            Search_Test_with_Curve()
            Refresh_Curve_Selection(ti)

            Refresh_Audit(True)
            Refresh_Info()

            Refresh_Results()
            Refresh_Buttons()

            Refresh_Eval_Buttons()
            Refresh_Eval_Results()
            Refresh_Screen_Curve()
            Refresh_Screen_Graph()
            Show_sbUser()
        Else
            sbp_Product.Text = ""
        End If

        fgTable.Visible = True

        ' Leaves the audit tab, whose caption Refresh_Buttons may just have blanked.
        If TabMain.SelectedTab Is TabAudit Then
            TabMain.SelectedTab = TabInfo
        End If
        ProcValid = True
    End Sub
    ''' <summary>
    ''' Writes user name, authorization level, interface or file mode, product and file name into
    ''' the status bar. Each panel is padded with two spaces on each side.
    ''' </summary>
    Public Sub Show_sbUser()

        On Error Resume Next

        sbp_User.Text = "  " & myUser.username & "  "
        sbp_Level.Text = "  " & GetAuthorizationName(myUser.power) & "  "
        ' The viewer level (also the viewer mode for a file given at start) shows file mode instead
        ' of the interface name.
        If myUser.power = power.pViewer Then
            sbp_Comm.Text = "  File  "
        Else
            sbp_Comm.Text = "  " & InterfaceTxt & "  "
        End If
        sbp_Product.Text = Kproduct.Trim()
        sbp_Filename.Text = "  " & DefFile & "  "

    End Sub
#End Region
#Region "fgProc, fgTable"
    ''' <summary>
    ''' Sorts numeric cell values in descending order: SortResult = value2 - value1, so with 7 and 3
    ''' the row holding 7 comes first. Ties are broken by the cfgTest column, also descending. A
    ''' value that CInt cannot convert is caught, and e.Handled is set True in every case.
    ''' </summary>
    Private Sub fgTable_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles fgTable.SortCompare
        If FormLoaded = False Then Exit Sub
        Try
            e.SortResult = CInt(e.CellValue2) - CInt(e.CellValue1)
            If e.SortResult = 0 Then
                If Not e.Column.Name = "cfgTest" Then e.SortResult = CInt(fgTable.Rows(e.RowIndex2).Cells("cfgTest").Value) - _
                                                                     CInt(fgTable.Rows(e.RowIndex1).Cells("cfgTest").Value)
            End If
        Catch ex As System.Exception
        End Try
        e.Handled = True
    End Sub

    ''' <summary>
    ''' A click in column 0 makes the test whose number sits in cell 2 the current one. Nothing is
    ''' redrawn when that test is already current.
    ''' </summary>
    Private Sub fgTable_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles fgTable.CellClick
        If FormLoaded = False Then Exit Sub
        Try
            If e.ColumnIndex = 0 Then
                Dim RowNo As Integer = e.RowIndex
                If fgTable.Rows.Item(RowNo).Cells(2).Value Is Nothing Then Exit Sub
                If Not ti = CShort(fgTable.Rows.Item(RowNo).Cells(2).Value) Then
                    ti = fgTable.Rows.Item(RowNo).Cells(2).Value
                    FormLoaded = False
                    ' The choice is stored in the procedure's TestAct, so Show_KeyFile and
                    ' Refresh_Procedures bring the same test back later.
                    Kproc(fs).TestAct = ti
                    Search_Test_with_Curve()
                    Refresh_Curve_Selection(ti)
                    Refresh_Screen_Curve()
                    Refresh_Eval_Buttons()
                    Refresh_Eval_Results()
                    FormLoaded = True
                End If
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same selection as a single click, but it always switches to the curve tab afterwards. When a
    ''' preceding single click has already selected the test, only the tab switch happens.
    ''' </summary>
    Private Sub fgTable_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles fgTable.CellDoubleClick
        If FormLoaded = False Then Exit Sub
        Try
            If e.ColumnIndex = 0 Then
                Dim RowNo As Integer = e.RowIndex
                If fgTable.Rows.Item(RowNo).Cells(2).Value Is Nothing Then Exit Sub
                If Not ti = CShort(fgTable.Rows.Item(RowNo).Cells(2).Value) Then
                    ti = fgTable.Rows.Item(RowNo).Cells(2).Value
                    FormLoaded = False
                    Kproc(fs).TestAct = ti
                    Search_Test_with_Curve()
                    Refresh_Curve_Selection(ti)
                    Refresh_Screen_Curve()
                    Refresh_Eval_Buttons()
                    Refresh_Eval_Results()
                    FormLoaded = True
                End If
                TabMain.SelectedTab = TabCurve
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Column 1 toggles whether the test enters the calculation. This needs right 3 and an unlocked
    ''' file, and it is followed by a full re-evaluation and a write of that one test.
    ''' </summary>
    Private Sub fgTable_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles fgTable.CellContentClick
        If FormLoaded = False Then Exit Sub
        Try
            If e.ColumnIndex = 1 And AccessRight(myUser.power, 3) And Not Kglobal.locked Then
                Dim RowNo As Integer = e.RowIndex
                If fgTable.Rows.Item(RowNo).Cells(2).Value Is Nothing Then Exit Sub
                Dim Tno As Integer = fgTable.Rows.Item(RowNo).Cells(2).Value

                Ktests(Tno).Calculation = Not Ktests(Tno).Calculation
                ' The toggled value is written back into the cell, so the grid matches Ktests
                ' before the table refresh.
                fgTable.Rows.Item(RowNo).Cells(1).Value = Ktests(Tno).Calculation
                FormLoaded = False
                Procedure_Evaluation()
                Refresh_Results()
                Refresh_Table()
                Refresh_Screen_Graph()
                KeyFile_Update(False, False, False, False, False, False, 0, Tno, True)
                FormLoaded = True
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Records the row, column, test number and original text of an edit in column 3 (series), 4
    ''' (trimmed concentration) or 10 (comment), so CellEndEdit can check that the same cell ended
    ''' and that its text changed.
    ''' </summary>
    Private Sub fgTable_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles fgTable.CellBeginEdit
        If FormLoaded = False Then Exit Sub
        Try
            If e.ColumnIndex = 3 Or e.ColumnIndex = 4 Or e.ColumnIndex = 10 Then
                Edit_Row = e.RowIndex
                Edit_Col = e.ColumnIndex
                ' Edit_Tno is reset first, so an early exit on an empty test cell leaves 0 and
                ' CellEndEdit ignores the edit.
                Edit_Tno = 0
                Edit_Txt = ""
                If fgTable.Rows.Item(Edit_Row).Cells(2).Value Is Nothing Then Exit Sub
                Edit_Tno = fgTable.Rows.Item(Edit_Row).Cells(2).Value
                If Edit_Col = 3 Then
                    If fgTable.Rows.Item(Edit_Row).Cells(3).Value Is Nothing Then
                        Exit Sub
                    Else
                        Edit_Txt = fgTable.Rows.Item(Edit_Row).Cells(3).Value.ToString
                    End If
                ElseIf Edit_Col = 4 Then
                    If fgTable.Rows.Item(Edit_Row).Cells(4).Value Is Nothing Then
                        Exit Sub
                    Else
                        Edit_Txt = fgTable.Rows.Item(Edit_Row).Cells(4).Value.ToString.Trim
                    End If
                ElseIf Edit_Col = 10 Then
                    If fgTable.Rows.Item(Edit_Row).Cells(10).Value Is Nothing Then
                        Exit Sub
                    Else
                        Edit_Txt = fgTable.Rows.Item(Edit_Row).Cells(10).Value.ToString
                    End If
                End If
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Accepts an edit only when it ends in the cell recorded by CellBeginEdit, the user holds
    ''' right 3, the file is unlocked and a test number was recorded.
    ''' </summary>
    Private Sub fgTable_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles fgTable.CellEndEdit
        If FormLoaded = False Then Exit Sub
        Dim str As String = ""
        Dim sht As Short
        Try
            If Edit_Row = e.RowIndex And Edit_Col = e.ColumnIndex And AccessRight(myUser.power, 3) And Not Kglobal.locked _
                And Edit_Tno > 0 Then

                If e.ColumnIndex = 3 Then
                    If Not fgTable.Rows.Item(Edit_Row).Cells(3).Value Is Nothing Then str = fgTable.Rows.Item(Edit_Row).Cells(3).Value.ToString
                    If Not Edit_Txt = str Then
                        sht = GetShort(str)
                        ' Series numbers are limited to 1 to 9. For example, typing 12 shows the
                        ' message and puts the stored SerieNo back into the cell, without
                        ' re-evaluation or saving.
                        If sht < 1 Or sht > 9 Then
                            MsgBox("Series = 1 ... 9", MsgBoxStyle.Information, "Check:")
                            fgTable.Rows.Item(Edit_Row).Cells(3).Value = CStr(Ktests(Edit_Tno).SerieNo)
                        Else
                            ' Re-evaluates and saves only when the series number really differs
                            ' from the stored one, not just its text.
                            If Not Ktests(Edit_Tno).SerieNo = sht Then
                                Ktests(Edit_Tno).SerieNo = sht
                                FormLoaded = False
                                Procedure_Evaluation()
                                Refresh_Results()
                                ' The rows are rebuilt once the grid has ended the edit: Enter still
                                ' moves its current cell after this event.
                                BeginInvoke(New MethodInvoker(AddressOf Refresh_Table))
                                Refresh_Screen_Graph()
                                KeyFile_Update(False, False, False, False, False, False, 0, Edit_Tno, True)
                            End If
                        End If
                        ' Reached in both the rejected and the accepted path, so the guard is
                        ' always restored after a changed series text.
                        FormLoaded = True
                    End If

                ElseIf e.ColumnIndex = 4 Then
                    If Not fgTable.Rows.Item(Edit_Row).Cells(4).Value Is Nothing Then str = fgTable.Rows.Item(Edit_Row).Cells(4).Value.ToString.Trim
                    If Not Edit_Txt = str Then
                        sht = GetShort(str)
                        ' The concentration has no range check here: any result of GetShort is
                        ' stored, then evaluated and saved like a series change.
                        Ktests(Edit_Tno).Conc = sht
                        FormLoaded = False
                        Procedure_Evaluation()
                        Refresh_Results()
                        BeginInvoke(New MethodInvoker(AddressOf Refresh_Table))
                        Refresh_Screen_Graph()
                        KeyFile_Update(False, False, False, False, False, False, 0, Edit_Tno, True)
                        FormLoaded = True
                    End If

                ElseIf e.ColumnIndex = 10 Then

                    If Not fgTable.Rows.Item(Edit_Row).Cells(10).Value Is Nothing Then str = fgTable.Rows.Item(Edit_Row).Cells(10).Value.ToString
                    If Not Edit_Txt = str Then
                        ' A comment is only stored and written for that test. No evaluation or
                        ' graph refresh follows.
                        Ktests(Edit_Tno).comment = str
                        KeyFile_Update(False, False, False, False, False, False, 0, Edit_Tno, True)
                    End If
                End If
            End If
        Catch ex As System.Exception
        End Try
    End Sub
#End Region
#Region "Form Menu and Commandbuttons"
    Public Sub SerialPort_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) _
                                            Handles SerialPort.ErrorReceived
        ' Only raises the COM_Error flag. The serial error is read elsewhere.
        COM_Error = True
    End Sub
    ''' <summary>
    ''' Starts the next test through branch 80, allowing at most 100 tests. Simulated communication
    ''' needs the simulation curve: reading it is retried on each click until it succeeds, and the
    ''' result is cached in SimCurve_valid.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If FormLoaded = False Then Exit Sub
        If Kglobal.TestCnt < 100 Then
            If SimCurve_valid = False Then SimCurve_valid = SimCurve_Read()
            If commState = K_COMM.simulated And SimCurve_valid = False Then
                MsgBox("File  'SimCurve.dat'  not found ...  ", MsgBoxStyle.Information)
                Exit Sub
            End If
            Menu_Branch(80)
            ' The display is rebuilt only when the branch reports through NextFlag that a test was
            ' added.
            If NextFlag Then Show_KeyFile()
        Else
            MsgBox("Sorry, max." & CStr(100) & " Tests !", MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        ' Delegates to the menu handler, so the guard and the confirmation live in one place.
        MnuNew_Click(MnuNew, New System.EventArgs())
    End Sub
    Private Sub MnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuNew.Click
        If FormLoaded = False Then Exit Sub
        If MsgBox("New  Product", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, " ") = MsgBoxResult.Ok Then
            If Product_New() Then Show_KeyFile()
        End If
    End Sub
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        If FormLoaded = False Then Exit Sub
        If Product_Open_Dialog() Then
            ' ti is reset so that Show_KeyFile picks the stored test of the newly opened file
            ' instead of an index from the previous one.
            ti = 0
            Show_KeyFile()
        End If
    End Sub
    Private Sub MnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuOpen.Click
        If FormLoaded = False Then Exit Sub
        If Product_Open_Dialog() Then
            ti = 0
            Show_KeyFile()
        End If
    End Sub
    Private Sub cmdOpenProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenProduct.Click
        If FormLoaded = False Then Exit Sub
        ' When Check_Info holds, the current product info is written before the open dialog
        ' appears, so it is saved even if the dialog is cancelled.
        If Check_Info() Then _
        KeyFile_Update(True, False, True, False, False, False, 0, 0, True)
        If K_OPEN.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ti = 0
            Show_KeyFile()
        End If
    End Sub
    Private Sub MnuOpenProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOpenProduct.Click
        If FormLoaded = False Then Exit Sub
        If Check_Info() Then _
        KeyFile_Update(True, False, True, False, False, False, 0, 0, True)
        If K_OPEN.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ti = 0
            Show_KeyFile()
        End If
    End Sub

    Private Sub MnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSave.Click
        If FormLoaded = False Then Exit Sub
        ' The display is rebuilt only after a completed save dialog.
        If Product_Save_Dialog() Then Show_KeyFile()
    End Sub
    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        If FormLoaded = False Then Exit Sub
        If Product_Save_Dialog() Then Show_KeyFile()
    End Sub

    Private Sub MnuShowReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuShowReport.Click

        If FormLoaded = False Then Exit Sub

        ' A report needs a mask. If none is set, the mask dialog is offered, and cancelling it
        ' aborts the report.
        If RepFile = "" Then
            If Not Mask_Open_Dialog() Then
                MsgBox("No report-mask selected  ... ", MsgBoxStyle.Information, " ")
                Exit Sub
            End If
        End If

        ' Upgrade files skip the info write before the report branch.
        If Kglobal.is_upgrade = False Then
            If Check_Info() Then _
            KeyFile_Update(True, False, True, False, False, False, 0, 0, True)
        End If
        Menu_Branch(110)
    End Sub

    Private Sub MnuExit2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuExit2.Click
        Me.Close()
    End Sub
    Private Sub MnuIO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuIO.Click
        If FormLoaded = False Then Exit Sub
        Menu_Branch(50)
    End Sub
    Private Sub MnuVariables_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVariables.Click
        If FormLoaded = False Then Exit Sub
        Menu_Branch(160)
    End Sub
    Private Sub MnuMaskSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuMaskSelect.Click
        If FormLoaded = False Then Exit Sub
        Mask_Open_Dialog()
    End Sub
    Private Sub MnuTeltefen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuTeltefen.Click
        If FormLoaded = False Then Exit Sub
        Menu_Branch(130)
    End Sub
    Private Sub MnuCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCom.Click
        If FormLoaded = False Then Exit Sub
        Menu_Branch(30)
    End Sub
    Private Sub MnuPressure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPressure.Click
        If FormLoaded = False Then Exit Sub
        Menu_Branch(70)
    End Sub
    Private Sub MnuExtrapol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuExtrapol.Click
        If FormLoaded = False Then Exit Sub
        Menu_Branch(190)
    End Sub
    Private Sub MnuCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCalculate.Click
        If FormLoaded = False Then Exit Sub
        Menu_Branch(25)
    End Sub
    Private Sub MnuProcedures_current_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuProcedures_current.Click
        If FormLoaded = False Then Exit Sub
        ' proc_current True tells branch 40 to edit the current procedure. proc_modi is reset here
        ' and set by the branch when something changed, which triggers a save and a full redraw.
        proc_modi = False
        proc_current = True
        Menu_Branch(40)
        If proc_modi Then
            Me.Refresh()
            KeyFile_Update(False, False, False, True, True, False, 0, 0, True)
            Show_KeyFile()
        End If
    End Sub
    Private Sub MnuProcedures_new_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuProcedures_new.Click
        If FormLoaded = False Then Exit Sub
        ' A new procedure goes through the same branch with proc_current False, and nothing is
        ' saved or redrawn here afterwards.
        proc_modi = False
        proc_current = False
        Menu_Branch(40)
    End Sub
    Private Sub MnuPP_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPP_1.Click
        If FormLoaded = False Then Exit Sub
        ' Each of these five items differs only in CalcType (1 to 5), which branch 100 reads.
        CalcType = 1
        Menu_Branch(100)
    End Sub
    Private Sub MnuPP_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPP_2.Click
        If FormLoaded = False Then Exit Sub
        CalcType = 2
        Menu_Branch(100)
    End Sub
    Private Sub MnuPP_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPP_3.Click
        If FormLoaded = False Then Exit Sub
        CalcType = 3
        Menu_Branch(100)
    End Sub
    Private Sub MnuPP_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPP_4.Click
        If FormLoaded = False Then Exit Sub
        CalcType = 4
        Menu_Branch(100)
    End Sub
    Private Sub MnuPP_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPP_5.Click
        If FormLoaded = False Then Exit Sub
        CalcType = 5
        Menu_Branch(100)
    End Sub

    Private Sub MnuHelp_E_Manual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuHelp_E_Manual.Click
        GetHelp("B000_071.pdf")
    End Sub
    Private Sub MnuHelp_E_Annex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuHelp_E_Annex.Click
        GetHelp("B000_081.pdf")
    End Sub
    Private Sub MnuHelp_D_Manual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuHelp_D_Manual.Click
        GetHelp("B000_070.pdf")
    End Sub
    Private Sub MnuHelp_D_Annex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuHelp_D_Annex.Click
        GetHelp("B000_080.pdf")
    End Sub
    Private Sub MnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuUpdate.Click
        If FormLoaded = False Then Exit Sub
        Menu_Branch(150)
        ' The form closes only when branch 150 has set do_update. Me.Refresh repaints first.
        If do_update Then
            Me.Refresh()
            Me.Close()
        End If
    End Sub

    Private Sub MnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAbout.Click
        If FormLoaded = False Then Exit Sub
        show_about = True
        K_LOAD.ShowDialog()
    End Sub
    Private Sub MnuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuExport.Click
        If FormLoaded = False Then Exit Sub
        Menu_Branch(35)
    End Sub
    Private Sub CmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExport.Click
        If FormLoaded = False Then Exit Sub
        Menu_Branch(35)
    End Sub
#End Region
#Region "Procedures"
    ''' <summary>
    ''' Sizes the procedure grid from its current size. The row height is taken from lbDate, and
    ''' column widths are scaled from a 240-unit base: a grid 480 wide gives Columns = 2, so widths
    ''' 300 and 100.
    ''' </summary>
    Public Sub Init_Procedures()

        Dim Columns As Double
        Dim Rows As Integer
        layer_height = lbDate.Height

        With fgProc
            Rows = .Height \ layer_height
            Columns = .Width / 240

            .Rows.Clear()
            .Columns(0).Width = CInt(150 * Columns)
            .Columns(1).Width = CInt(50 * Columns)

            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Trims the height to whole rows. For example, height 250, row 20 and header 25 give
            ' Rows = 12 and a height of 12*20 + 25 - 20 + 1 = 246.
            .Height = Rows * layer_height + .ColumnHeadersHeight - layer_height + 1
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

            ' The panel is 4 larger in each direction so it frames the grid.
            pnlProc.Height = .Height + 4
            pnlProc.Width = .Width + 4
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the ten procedure rows (0 to 9), each with its name and test count. It then settles
    ''' fs, marks and scrolls to that row, and makes sure ti belongs to fs.
    ''' </summary>
    Public Sub Refresh_Procedures()

        On Error Resume Next

        Dim TestCnt As Integer
        Dim ProName As String
        Dim Cnt As Integer
        Dim i As Integer

        With fgProc

            .SuspendLayout()
            TestCnt = 0
            .Rows.Clear()

            For i = 0 To 9 Step 1
                ProName = Kproc(i).Name.Trim
                .Rows.Add(1)
                .Rows.Item(i).Height = layer_height
                .Rows.Item(i).Cells(0).Value = "  " & ProName
                .Rows.Item(i).Cells(1).Value = Kproc(i).TestCnt
                TestCnt += 1
            Next i

            ' fs comes from the stored active procedure. If that is out of range, the first
            ' procedure with show_Kmax set is used instead.
            fs = Kglobal.Proc_act
            If fs < 0 Or fs >= TestCnt Then
                For Cnt = 0 To 9
                    If Kproc(Cnt).show_Kmax Then
                        fs = Cnt
                        Exit For
                    End If
                Next Cnt
            End If
            If i > 0 Then
                ' Shown first: Mono moves the current row to the top when the grid is first shown.
                .Visible = True
                ' The current row follows fs too: Mono moves it to the top when the rows are added, and
                ' raises SelectionChanged again after this rebuild, which reads the current row.
                .CurrentCell = .Rows(fs).Cells(0)
                .Rows(fs).Cells(0).Selected = True
                ' Procedures 0 to 3 keep the list scrolled to the top. A later one is scrolled to
                ' the first visible row: fs = 6 puts row 6 at the top.
                If fs <= 3 Then
                    .FirstDisplayedScrollingRowIndex = 0
                Else
                    .FirstDisplayedScrollingRowIndex = fs
                End If
            End If

            .ResumeLayout()

        End With

        ' When the current test belongs to another procedure, fs's stored TestAct is used. If that
        ' test is invalid, the last valid test of fs is searched backwards and stored. For
        ' example, valid tests 3 and 7 in procedure fs give ti = 7.
        If Ktests(ti).Proc_No <> fs Then
            ti = Kproc(fs).TestAct
            If Not Ktests(ti).valid Then
                If Kglobal.TestCnt > 0 Then
                    For i = Kglobal.TestCnt To 1 Step -1
                        If Ktests(i).Proc_No = fs And Ktests(i).valid Then
                            Kproc(fs).TestAct = i
                            ti = i
                            Exit For
                        End If
                    Next i
                End If
            End If
        End If

    End Sub
#End Region

End Class
