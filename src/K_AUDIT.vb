' Keeps a table that maps audit event codes to event text and a display kind, and fills the audit
' grid and the user grid on the main form from the audit records and user list held in K_FILE.
' Audit_Assignments must fill acoList and set acoList_max before Refresh_Audit runs, because
' Audit_Event looks up each record's code in that table. Refresh_Audit rebuilds both grids through
' Init_fgUsers and Init_fgAudit when needed. It then writes one row per audit record using
' Audit_Date, Audit_Time, Audit_Cause, Audit_Event and Audit_Value. Those helpers run under On
' Error Resume Next, so a bad index gives an empty or partial cell instead of an exception.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Module K_AUDIT

	''' <summary>
	''' One entry of the event table: auCode is matched against an audit record's audit_code, and
	''' auText is the base text shown in the event column.
	''' </summary>
	Structure acoList_Record
		Dim auCode As Integer
		Dim auText As String
		Dim auDisp As Integer
	End Structure

	''' <summary>
	''' Audit record types; Audit_Cause picks the cause column text from these, and Audit_Event
	''' returns text only for these four types.
	''' </summary>
	Public Const atySystem As Integer = 110

	Public Const atyMachine As Integer = 120

	Public Const atyUserCmd As Integer = 130

	Public Const atyInterface As Integer = 140

	''' <summary>
	''' Audit event codes as stored in audit_code; each one is placed exactly once in acoList by
	''' Audit_Assignments.
	''' </summary>
	Public Const acoTest As Integer = 300

	Public Const acoTestSim As Integer = 301

	Public Const acoComLost As Integer = 400

	Public Const acoComFound As Integer = 410

	Public Const acoFileNew As Integer = 500

	Public Const acoFileOpen As Integer = 510

	Public Const acoFileSaved As Integer = 520

	Public Const acoFileError As Integer = 530

	Public Const acoImport As Integer = 560

	Public Const acoApplDown As Integer = 600

	Public Const acoApplUp As Integer = 610

	Public Const acoApplError As Integer = 620

	Public Const acoAuditEnd As Integer = 800

	Public Const acoUserModi As Integer = 900

	Public Const acoVessel As Integer = 1010

	Public Const acoControl As Integer = 1020

	Public Const acoSensor As Integer = 1030

	Public Const acoNozzle As Integer = 1040

	Public Const acoIgniters As Integer = 1050

	Public Const acoProc As Integer = 1060

	''' <summary>
	''' Slots 0 to 30; Audit_Assignments fills 20 of them (indices 0 to 19), so at most 11 more
	''' entries fit before the writes run past the bound.
	''' </summary>
	Public acoList(30) As acoList_Record
	''' <summary>
	''' Highest filled index of acoList, inclusive; Audit_Event searches 0 To acoList_max.
	''' </summary>
	Public acoList_max As Integer

	'======================== ENUM DRAW CONTENT TYPES =================================
    'These Constants are designed to support partial drawing
    'with multiple cells values on-line during commands
    'eg Power supply

    Public Const dNone As Short = &H0S
    ''' <summary>
    ''' Audit_Event and Audit_Value branch on the disp value stored in each audit record, and
    ''' compare it against these constants.
    ''' </summary>
    Public Const dOK As Short = &H1S
    Public Const dYN As Short = &H2S
    Public Const dItem As Short = &H3S
    Public Const dSelect As Short = &H4S
    'N for number
    Public Const dNum0 As Short = &H5S
    Public Const dNum1 As Short = &H6S
    Public Const dNum2 As Short = &H7S
    Public Const dNum3 As Short = &H8S
    Public Const dPercent As Short = &H10S
    Public Const dVolt As Short = &H11S
    Public Const dPcb As Short = &H12S
    Public Const dOnOff As Short = &H13S
    Public Const dHex As Short = &H14S
    Public Const dhrs As Short = &H18S
    Public Const dmin As Short = &H19S
    Public Const dsec As Short = &H1AS
    Public Const dmsec As Short = &H1BS
    Public Const dPercent1 As Short = &H1CS '1 decimal place , eg for nozzle performance
    Public Const dPercent2 As Short = &H1DS '2 decimal places, eg for igniter current
    Public Const dWatt As Short = &H1ES
    '--------------------Text - ---------------------------------
    Public Const dBatch As Short = &H28S
    Public Const dDate As Short = &H2BS
    Public Const dError As Short = &H2CS
    Public Const dLanguage As Short = &H2DS
    '=== Reserve
    Public Const dKeyFile As Short = &H34S
    Public Const dFilename As Short = &H35S
    Public Const dFileError As Short = &H36S
    Public Const dApplError As Short = &H37S
    Public Const dInterface As Short = &H38S
    Public Const dTest As Short = &H39S
    Public Const dVessel As Short = &H3AS
    Public Const dControl As Short = &H3BS
    Public Const dSensor As Short = &H3CS
    Public Const dNozzle As Short = &H3DS
    Public Const dIgniters As Short = &H3ES
    Public Const dProc As Short = &H3FS
	'============= END ENUM DRAW CONTENT TYPES =======================================

	Sub Audit_Assignments()

		' Fills acoList in a fixed order, and Audit_Event returns the first entry whose code
		' matches, so codes must stay unique.
		Dim j As Integer

		' Starts at -1 so that the increment before each entry writes the first entry at index 0.
		j = -1

		'100 - system and hardware events
		'200 - low level control events
		'300 - high level control
		'400 - communication
		'600 - System states
		'=========================================================================================================
		j = j + 1
		acoList(j).auCode = acoTest
        acoList(j).auText = "Test"
		acoList(j).auDisp = dTest


		j = j + 1
		acoList(j).auCode = acoTestSim
        acoList(j).auText = "Test (simulated)"
		acoList(j).auDisp = dTest


		j = j + 1
		acoList(j).auCode = acoComLost
        acoList(j).auText = "Connection cut off"
		acoList(j).auDisp = dInterface

		j = j + 1
		acoList(j).auCode = acoComFound
        acoList(j).auText = "Connection established"
		acoList(j).auDisp = dInterface


		'=========================================================================================================

		j = j + 1
		acoList(j).auCode = acoFileNew
        acoList(j).auText = "New file created"
		acoList(j).auDisp = dKeyFile

		j = j + 1
		acoList(j).auCode = acoFileOpen
        acoList(j).auText = "File open"
		acoList(j).auDisp = dNone

		j = j + 1
		acoList(j).auCode = acoFileSaved
        acoList(j).auText = "File saved as ..."
		acoList(j).auDisp = dFileName

		j = j + 1
		acoList(j).auCode = acoFileError
        acoList(j).auText = "File error"
		acoList(j).auDisp = dFileError


		'=========================================================================================================
		j = j + 1

		acoList(j).auCode = acoImport
        acoList(j).auText = "TELTEFEN data imported"
		acoList(j).auDisp = dNone


		'=========================================================================================================
		j = j + 1
		acoList(j).auCode = acoApplDown
        acoList(j).auText = "TELTEFEN shut-down"
		acoList(j).auDisp = dNone

		j = j + 1
		acoList(j).auCode = acoApplUp
        acoList(j).auText = "TELTEFEN started"
		acoList(j).auDisp = dNone

		j = j + 1
		acoList(j).auCode = acoApplError
        acoList(j).auText = "TELTEFEN error"
		acoList(j).auDisp = dApplError

		j = j + 1
		acoList(j).auCode = acoAuditEnd
        acoList(j).auText = "Audit terminated"
		acoList(j).auDisp = dNone

		'=========================================================================================================

		j = j + 1
		acoList(j).auCode = acoUserModi
        acoList(j).auText = "User management"
		acoList(j).auDisp = dNone

		j = j + 1
		acoList(j).auCode = acoVessel
		' Empty text for the vessel and control entries; Audit_Event replaces the whole text from
		' the equipment data when a record's disp is dVessel or dControl.
		acoList(j).auText = ""
		acoList(j).auDisp = dVessel

		j = j + 1
		acoList(j).auCode = acoControl
		acoList(j).auText = ""
		acoList(j).auDisp = dControl

		j = j + 1
		acoList(j).auCode = acoSensor
        acoList(j).auText = "Sensors"
		acoList(j).auDisp = dSensor

		j = j + 1
		acoList(j).auCode = acoNozzle
        acoList(j).auText = "Dispersion"
		acoList(j).auDisp = dNozzle

		j = j + 1
		acoList(j).auCode = acoIgniters
        acoList(j).auText = "Igniters"
		acoList(j).auDisp = dIgniters

		j = j + 1
		acoList(j).auCode = acoProc
        acoList(j).auText = "Procedures"
		acoList(j).auDisp = dProc
		'=========================================================================================================

		acoList_max = j

	End Sub

	''' <summary>
	''' Brings the audit grid up to K_FILE.Kglobal.last_audit records, filling only rows whose
	''' number cell does not yet show their record index; isnew forces a full rebuild of both grids.
	''' Record n goes into row n-1. Example: 3 rows showing 1 to 3 and last_audit 5 gives two added
	''' rows; the loop runs 3 to 5, skips row 2 and fills rows 3 and 4.
	''' </summary>
	Sub Refresh_Audit(ByVal isnew As Boolean)

		Dim cols, max_rows As Integer
		Dim found As Boolean
		Dim index As Integer

		found = False

        With K_MAIN.fgAudit
            .SuspendLayout()

            ' cols holds the current row count, not a column count.
            cols = .RowCount
            max_rows = K_FILE.Kglobal.last_audit
            ' Rebuilds when the grid has more rows than there are records, or on request; the
            ' rebuild leaves the single row from Init_fgAudit, hence cols = 1.
            If cols > max_rows Or isnew Then
                Call Init_fgUsers()
                Call Init_fgAudit()
                cols = 1 'start header
            End If
            'add audit trail
            If cols < max_rows Then
                ' AddCopies copies row 0, so new rows take the height and alignment set in
                ' Init_fgAudit.
                .Rows.AddCopies(0, max_rows - cols)
            End If

            ' When with_audit is off, the rows are still added above but their cells are not
            ' written.
            If K_FILE.Kglobal.with_audit Then
                For index = cols To max_rows
                    ' Fresh rows may have no value, and ToString on Nothing below would throw.
                    If .Rows(index - 1).Cells(0).Value Is Nothing Then
                        .Rows(index - 1).Cells(0).Value = ""
                    End If
                    ' A row is rewritten only if its number differs from its record index; the "0"
                    ' left in row 0 by Init_fgAudit makes record 1 always get written.
                    If .Rows(index - 1).Cells(0).Value.ToString <> CStr(index) Then

                        .Rows(index - 1).Cells(0).Value = CStr(index)
                        .Rows(index - 1).Cells(1).Value = Audit_Date(index)
                        .Rows(index - 1).Cells(2).Value = Audit_Time(index)
                        .Rows(index - 1).Cells(3).Value = " " & Audit_Cause(index)
                        .Rows(index - 1).Cells(4).Value = " " & Audit_Event(index)
                        .Rows(index - 1).Cells(5).Value = " " & Audit_Value(index)
                        found = True
                    End If

                Next index

                ' Scrolls to the last record only if a row was written and there are more than 2
                ' records.
                If found And max_rows > 2 Then
                    .FirstDisplayedScrollingRowIndex = max_rows - 1
                End If
            End If

            .ResumeLayout()

        End With

    End Sub

	''' <summary>
	''' Formats with the system short date pattern; if the record cannot be read, the error is
	''' skipped and the result stays unset.
	''' </summary>
	Function Audit_Date(ByVal index As Integer) As String

		On Error Resume Next
		Audit_Date = Format(K_FILE.Audit(index).date_time, "short date")

	End Function

	Function Audit_Time(ByVal index As Integer) As String

		On Error Resume Next
		Audit_Time = Format(K_FILE.Audit(index).date_time, "short time")

	End Function

	''' <summary>
	''' For user commands the cause is the name of the user at user_index; an index outside Kuser
	''' raises an error that is skipped, which leaves the result unset.
	''' </summary>
	Function Audit_Cause(ByVal index As Integer) As String

		On Error Resume Next
		Select Case K_FILE.Audit(index).audit_type

			Case atyUserCmd

				Audit_Cause = K_FILE.Kuser(K_FILE.Audit(index).user_index).username

			Case atySystem

				Audit_Cause = "System"

			Case atyMachine

				Audit_Cause = "TELTEFEN"

			Case atyInterface

				Audit_Cause = "Interface"

			Case Else

				Audit_Cause = "-"

		End Select

	End Function

	''' <summary>
	''' Searches acoList for the record's code and starts from its text; a dTest record appends
	''' value_1 (for example "Test - 7"), and dControl or dVessel replace the whole text. The vessel
	''' text comes from the current Kequipm, not from the record. Unknown codes and other audit
	''' types give "".
	''' </summary>
	Function Audit_Event(ByVal index As Integer) As String
        'Disp = dVessel, dControl - get it from K_FILE

		Dim j As Integer

		On Error Resume Next

		Audit_Event = ""

		Select Case K_FILE.Audit(index).audit_type

			Case atyInterface, atyMachine, atySystem, atyUserCmd

                For j = 0 To acoList_max
                    If acoList(j).auCode = K_FILE.Audit(index).audit_code Then
                        Audit_Event = Audit_Event & acoList(j).auText
                        Select Case K_FILE.Audit(index).disp
                            Case dTest
                                Audit_Event = Audit_Event & " - " & CStr(K_FILE.Audit(index).value_1)
                            Case dControl
                                Audit_Event = K_FILE.Kequipm.ctrlsys.Trim
                            Case dVessel
                                If K_FILE.Kequipm.Vessel = 1 Then
                                    Audit_Event = "1m3 - vessel"
                                Else
                                    Audit_Event = "20-l-sphere"
                                End If
                        End Select
                        Exit For
                    End If
                Next

		End Select

	End Function

	''' <summary>
	''' Builds the value column from the record's disp: error numbers come from value_1, and a dTest
	''' record uses value_2 as an index into Kproc for a procedure name. The equipment values come
	''' from the current Kequipm, not the record; for example, serial 12 and unit 3 give "12.3". The
	''' result is cut to 40 characters.
	''' </summary>
	Function Audit_Value(ByVal index As Integer) As String

		Dim v1, v2 As Integer

		On Error Resume Next

		v1 = K_FILE.Audit(index).value_1
		v2 = K_FILE.Audit(index).value_2

		' Set before the Select so that the Length check below works even if a branch fails under
		' On Error Resume Next.
		Audit_Value = ""

		Select Case K_FILE.Audit(index).disp

			Case dFileError
                Audit_Value = CStr(v1)
            Case dApplError
                Audit_Value = CStr(v1)

            Case dTest
                Audit_Value = K_FILE.Kproc(v2).name
            Case dProc
                Audit_Value = K_FILE.Kprhead.filename.Trim
            Case dVessel
                Audit_Value = CStr(K_FILE.Kequipm.Vessel_serial) & "." _
                              & CStr(K_FILE.Kequipm.Vessel_unit)
            Case dControl
                Audit_Value = CStr(K_FILE.Kequipm.Ctrlsys_serial) & "." _
                    & CStr(K_FILE.Kequipm.Ctrlsys_unit)
            Case dNozzle
                Audit_Value = K_FILE.Kequipm.nozzle.Trim
            Case dIgniters
                Audit_Value = K_FILE.Kequipm.igniters.Trim
            Case dSensor
                If K_FILE.Kequipm.Sensor = 0 Then
                    Audit_Value = "piezoelectric"
                Else
                    Audit_Value = "absolute"
                End If
		End Select

		If Audit_Value.Length > 40 Then
			Audit_Value = VB.Left(Audit_Value, 40)
		End If

	End Function

	''' <summary>
	''' Clears the audit grid to one template row and splits its width into 191 units; the column
	''' shares 10+20+15+20+41+85 add up to exactly 191.
	''' </summary>
	Sub Init_fgAudit()
        'initialize row column data for audit
        On Error Resume Next
        ' layer_height is the row height used by both grids; Init_fgUsers reads it, and
        ' Refresh_Audit calls Init_fgUsers first, so the user grid gets the value from an earlier
        ' call.
        layer_height = K_MAIN.lbDate.Height


        With K_MAIN.fgAudit
            Dim desk_width As Double = .Width / 191
            .SuspendLayout()

            .Rows.Clear()
            .Rows.Add(1)
            .Columns(0).Width = 10 * desk_width
            .Columns(1).Width = 20 * desk_width
            .Columns(2).Width = 15 * desk_width
            .Columns(3).Width = 20 * desk_width
            .Columns(4).Width = 41 * desk_width
            .Columns(5).Width = 85 * desk_width
            .Rows(0).Height = layer_height

            ' Set Align
            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Rows(0).Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Rows(0).Cells(2).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Rows(0).Cells(3).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(4).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(5).Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            'To isolate No0 row
            .Rows(0).Cells(0).Value = "0"

            .ResumeLayout()

        End With
    End Sub

	'#############################################################################################################


	Sub Init_fgUsers()

		' Lists users 1 to 9 that have the audit or activated flag set, in a grid that is sized to
		' its rows and placed at the bottom of TabAudit. It then fits the audit grid into the
		' space that remains above it.
		On Error Resume Next

		Dim total_height, vert_pos As Integer
		Dim desk_width As Double
		Dim count, index, users_shown As Integer
		Dim auth_entry(10) As Boolean

		users_shown = 0

		'collect audit-users
		For index = 1 To 9
			' This filter must match the one in the listing loop, so that count never passes the
			' users_shown rows added below.
			If K_FILE.Kuser(index).audit Or K_FILE.Kuser(index).activated Then
				users_shown = users_shown + 1
			End If
		Next index

        With K_MAIN.fgUsers

            If users_shown > 0 Then
                .SuspendLayout()

                ' The width is split into 325 units, matching the column shares 75+150+100.
                desk_width = .Width / 325
                .Rows.Clear()
                .Rows.Add(users_shown)
                .Columns(0).Width = 75 * desk_width
                .Columns(1).Width = 150 * desk_width
                .Columns(2).Width = 100 * desk_width
                ' Set Align
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                'list audit-users
                count = 0
                For index = 1 To 9
                    If K_FILE.Kuser(index).audit Or K_FILE.Kuser(index).activated Then
                        .Rows(count).Height = layer_height
                        .Rows(count).Cells(0).Style = Style_white_left
                        .Rows(count).Cells(0).Value = " " & K_FILE.Kuser(index).username
                        .Rows(count).Cells(1).Style = Style_white_left
                        .Rows(count).Cells(1).Value = " " & K_FILE.Kuser(index).signature
                        .Rows(count).Cells(2).Style = Style_white_left
                        .Rows(count).Cells(2).Value = " " & K_USER.GetAuthorizationName(K_FILE.Kuser(index).power)
                        count = count + 1
                    End If
                Next index
                ' The height is the header plus one layer_height per user plus 2, and the grid is
                ' placed 4 pixels above the tab's bottom edge.
                .Height = .ColumnHeadersHeight + (users_shown * layer_height) + 2
                .Top = K_MAIN.TabAudit.Height - .Height - 4
                .ResumeLayout()
                .Visible = True
                vert_pos = .Height
            Else
                .Visible = False
                vert_pos = 0
            End If
        End With 'K_MAIN.fgUsers

        'put fgAudit top under the recent fgUsers
        total_height = K_MAIN.TabAudit.Height - 4 - vert_pos - (layer_height \ 2)
        index = (total_height - K_MAIN.fgAudit.ColumnHeadersHeight) \ layer_height
        K_MAIN.fgAudit.Height = K_MAIN.fgAudit.ColumnHeadersHeight + 2 + index * layer_height
        K_MAIN.fgAudit.Top = 4

    End Sub


End Module
