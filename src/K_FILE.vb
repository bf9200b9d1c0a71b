''' <summary>
''' Keeps a measurement product as a fixed-layout binary file and holds its sections in module-level
''' variables that the rest of the program shares. K7_File_Open binds one FileStream to a
''' BinaryReader and a BinaryWriter. The Record_* routines seek to fixed byte offsets and move one
''' section between the file and the globals, and K7_File_Close releases the stream, so every
''' Record_* call has to fall between an open and a close. K_GBL.FailNo, reset on open, makes the
''' keyfile and procedure Record_* routines skip their work after the first failure. Procedure files
''' and the simulation-curve file reuse the same stream fields with layouts of their own.
''' </summary>
Module K_FILE
    ''' <summary>
    ''' One test result as stored in a 2560-byte slot by Record_Ktests and Record_SimCurve. The
    ''' settings sit at offset 0, the evaluated values and their flags at +100, the two fit blocks
    ''' (C1_ and C2_) at +200 and +300, the axis ranges at +400, the comment at +450, and the two
    ''' pressure arrays at +556 and +1558. Booleans go to disk as Int16 and test_date as an OLE
    ''' Automation double, so the field types here do not match the byte sizes on disk.
    ''' </summary>
    Public Structure Ktests_RecordType
        Dim test_date As DateTime ' double
        Dim user_index As Short
        Dim valid As Boolean
        Dim SerieNo As Short
        Dim Proc_No As Short
        Dim with_curve As Boolean
        Dim Resolution As Short
        Dim Calculation As Boolean
        Dim IgnSource As Short
        Dim ConcType As Short
        Dim XParType As Short
        Dim Evaluation As Short
        Dim cFilter As Short
        Dim tvSet As Single
        Dim IE As Single
        Dim Conc As Single
        Dim XPar As Single
        Dim XParMax As Single
        Dim Pu As Single
        Dim Tu As Single
        Dim modified As Boolean
        Dim Pex As Single
        Dim Pm As Single
        Dim dPdt As Single
        Dim Pd As Single
        Dim td As Single
        Dim tvEff As Single
        Dim t1 As Single
        Dim t2 As Single
        Dim tp As Single
        Dim tz As Single
        Dim Pa As Single
        Dim Pz As Single
        Dim wpy As Single
        Dim wpx As Single
        Dim Pi As Single
        Dim PexFlag As Short
        Dim PmFlag As Short
        Dim dPdtFlag As Short
        Dim PdFlag As Short
        Dim tdFlag As Short
        Dim tvEffFlag As Short
        Dim t1Flag As Short
        Dim t2Flag As Short
        Dim PiFlag As Short
        Dim IEFlag As Short
        Dim C1_Pex As Single
        Dim C1_Pm As Single
        Dim C1_dPdt As Single
        Dim C1_Pd As Single
        Dim C1_td As Single
        Dim C1_tvEff As Single
        Dim C1_t1 As Single
        Dim C1_t2 As Single
        Dim C1_tp As Single
        Dim C1_tz As Single
        Dim C1_Pa As Single
        Dim C1_Pz As Single
        Dim C1_Pi As Single
        Dim C1_dPdta As Single
        Dim C1_wpya As Single
        Dim C1_wpxa As Single
        Dim C1_dPdtb As Single
        Dim C1_wpyb As Single
        Dim C1_wpxb As Single
        Dim C2_Pex As Single
        Dim C2_Pm As Single
        Dim C2_dPdt As Single
        Dim C2_Pd As Single
        Dim C2_td As Single
        Dim C2_tvEff As Single
        Dim C2_t1 As Single
        Dim C2_t2 As Single
        Dim C2_tp As Single
        Dim C2_tz As Single
        Dim C2_Pa As Single
        Dim C2_Pz As Single
        Dim C2_Pi As Single
        Dim C2_dPdta As Single
        Dim C2_wpya As Single
        Dim C2_wpxa As Single
        Dim C2_dPdtb As Single
        Dim C2_wpyb As Single
        Dim C2_wpxb As Single
        Dim O_Ymin As Single
        Dim O_Ymax As Single
        Dim O_Xmin As Single
        Dim O_Xmax As Single
        Dim P_Ymin As Single
        Dim P_Ymax As Single
        Dim P_Xmin As Single
        Dim P_Xmax As Single
        Dim comment As String
        ''' <summary>
        ''' Each array holds 501 Int16 samples (indices 0..500), which is 1002 bytes on disk, so
        ''' pressure_2 starting at +1558 ends exactly at 2560, the record size. The reading loops
        ''' index straight into these arrays, so they must already be allocated, which Initialize
        ''' does. An unallocated array makes the loop throw, and the record's catch then sets
        ''' FailNo.
        ''' </summary>
        <VBFixedArray(500)> Dim pressure_1() As Short
        <VBFixedArray(500)> Dim pressure_2() As Short
        ''' <summary>
        ''' Sizes both pressure arrays to upper bound 500. A structure value created without this
        ''' call has Nothing in both array fields.
        ''' </summary>
        Sub Initialize()
            ReDim pressure_1(500)
            ReDim pressure_2(500)
        End Sub
    End Structure
    ''' <summary>
    ''' Slot numbers into Kinfo. Slots 1 and 2 hold the current and the previous file name, and 3..9
    ''' hold the product details that Check_Info takes from the form. cComment..cComment+7 (10..17)
    ''' hold the free-text comment in 126-character chunks. cSpare (20) is the highest slot that the
    ''' record loops read and write.
    ''' </summary>
    Public Const cNewfname As Integer = 1
    Public Const cOldfname As Integer = 2
    Public Const cPlant As Integer = 3
    Public Const cSite As Integer = 4
    Public Const cCustomer As Integer = 5
    Public Const cReason As Integer = 6
    Public Const cOrigin As Integer = 7
    Public Const cPreparation As Integer = 8
    Public Const cMedian As Integer = 9
    Public Const cComment As Integer = 10
    Public Const cSpare As Integer = 20
    Public Const cTest As Integer = 0
    Public Const cIgniter As Integer = 1
    Public Const cDust As Integer = 2
    Public Const cGas As Integer = 3
    Public Const c1m3 As Integer = 4
    ''' <summary>
    ''' Header of a procedure set. It is used for the copy kept inside the product file (Kprhead, at
    ''' byte 55*256 = 14080) and for the two vessel blocks of a procedure file (ProcHeader). The
    ''' modification date is stored as an OLE Automation double, and the strings sit at fixed
    ''' offsets +96, +128, +192 and +256 from the header start.
    ''' </summary>
    Public Structure Kprhead_RecordType 'procedure-file
        Dim FileVersion As Short
        Dim is_upgrade As Boolean
        Dim modified As Boolean
        Dim modi_date As DateTime ' double
        Dim password As String
        Dim username As String
        Dim signature As String
        Dim filename As String
    End Structure
    ''' <summary>
    ''' Equipment description stored at byte 57*256 = 14592. It holds four Int16 codes, serial and
    ''' unit numbers as Int32, two OLE dates, and then four strings of at most 48 characters at
    ''' +100, +200, +300 and +400. KeyFile_New fills it from K_USER, and K7_File_Read compares
    ''' Vessel with K_USER.Vessel to decide whether the file is locked.
    ''' </summary>
    Public Structure Kequipm_RecordType
        Dim Vessel As Short
        Dim Sensor As Short
        Dim InterfaceNo As Short
        Dim COM_Mode As Short
        Dim Vessel_serial As Integer
        Dim Vessel_unit As Integer
        Dim Vessel_date As DateTime ' double
        Dim Ctrlsys_serial As Integer
        Dim Ctrlsys_unit As Integer
        Dim Ctrlsys_date As DateTime ' double
        Dim nozzle As String
        Dim origin As String
        Dim ctrlsys As String
        Dim igniters As String
    End Structure
    ''' <summary>
    ''' File-wide settings written at byte 256 as 30 bytes, with FileVersion and is_upgrade first.
    ''' TestCnt tells K7_File_Read and K7_File_Write how many test slots exist, and last_audit is
    ''' the highest audit index in use. For a non-upgrade file, the stored locked value is
    ''' overwritten on every read by the lock test in K7_File_Read.
    ''' </summary>
    Public Structure Kglobal_RecordType
        Dim FileVersion As Short
        Dim is_upgrade As Boolean
        Dim init_date As DateTime ' double
        Dim saved_as As Boolean
        Dim modified As Boolean
        Dim locked As Boolean
        Dim with_audit As Boolean
        Dim last_audit As Short
        Dim TestCnt As Short
        Dim Proc_act As Short
        Dim coCode As Integer
    End Structure
    ''' <summary>
    ''' One of ten user slots, each stored in a 256-byte block from byte 1280. The login checks in
    ''' this module compare username and password without regard to case and look only at slots
    ''' 1..9. Slot 0 is stored and copied but takes no part in those checks.
    ''' </summary>
    Public Structure Kuser_Record
        Dim audit As Boolean
        Dim activated As Boolean
        Dim automatic As Boolean
        Dim status As Short
        Dim power As Short
        Dim date_setup As DateTime ' double
        Dim date_expired As DateTime ' double
        Dim coCode As Integer
        Dim password As String
        Dim username As String
        Dim signature As String
    End Structure
    Public Kproduct As String
    ''' <summary>
    ''' Indices 0..20. The record routines use 1..20 only, each in its own 256-byte block from byte
    ''' 3840, and store at most 126 characters per slot.
    ''' </summary>
    Public Kinfo(20) As String

    ''' <summary>
    ''' Users of the open product file, as opposed to K_USER.allUser. Product_Save_Dialog and
    ''' K7_File_Read compare these slots against allUser to decide whether the file is locked.
    ''' </summary>
    Public Kuser(9) As Kuser_Record
    Public Kglobal As Kglobal_RecordType 'parameter-record
    Public Kprhead As Kprhead_RecordType
    Public Kequipm As Kequipm_RecordType

    'Simulation
    Public SimVs(16, 64) As Integer
    Public SimPs(16, 64) As Integer

    ''' <summary>
    ''' One procedure slot, occupying 512 bytes in the product file from byte 35*256 = 8960. The
    ''' settings block comes first. Pmax..t1min, their tolerances and the error counters follow at
    ''' +78, the display data at +150, and the strings from +192. The procedure file stores the same
    ''' record without the +78 block. The Copy_* routines move only settings and display fields, so
    ''' the counters and result values stay with Kproc.
    ''' </summary>
    Public Structure Kproc_Record
        Dim Ptype As Short
        Dim TestCnt As Short
        Dim TestAct As Short
        Dim SerieAct As Short
        Dim IgnSource As Short
        Dim ConcType As Short
        Dim XParType As Short
        Dim cFilter As Short
        Dim tvSet As Single
        Dim IE As Single
        Dim Pm_NI As Single
        Dim Pex_NI As Single
        Dim Conc As Single
        Dim XPar As Single
        Dim XParMax As Single
        Dim Pu As Single 'Initial pressure:  absolute value
        Dim Tu As Single

        Dim modified As Boolean
        Dim show_Pmax As Boolean
        Dim show_dPdt As Boolean
        Dim show_Kmax As Boolean
        Dim show_LEL As Boolean
        Dim show_LOC As Boolean
        Dim show_t1min As Boolean

        Dim Pmax As Single
        Dim dPdt As Single
        Dim Kmax As Single
        Dim LEL As Single
        Dim LOC As Single
        Dim t1min As Single
        Dim tol_Pmax As Single
        Dim tol_dPdt As Single
        Dim tol_Kmax As Single
        Dim tol_LEL As Single
        Dim tol_LOC As Single
        Dim tol_t1min As Single
        Dim err_Pmax As Short
        Dim err_dPdt As Short
        Dim err_Kmax As Short
        Dim err_t1min As Short
        Dim err_LEL As Short
        Dim err_LOC As Short

        Dim Interpolation As Short
        Dim Pic1_X As Short
        Dim Pic1_Y As Short
        Dim Pic2_X As Short
        Dim Pic2_Y As Short
        Dim SCol As Integer
        Dim MCol As Integer
        Dim XCol As Integer
        Dim Name As String
        Dim XParName As String
        Dim XParUnit As String
        Dim Inertgas As String
    End Structure
    ''' <summary>
    ''' Ten procedure slots, 0..9. Kglobal.Proc_act is an index into this array, and KeyFile_New
    ''' sets it to the first slot with show_Kmax.
    ''' </summary>
    Public Kproc(9) As Kproc_Record

    ''' <summary>
    ''' One audit entry in a 32-byte slot from byte 125*256 = 32000. The fields use 25 of those
    ''' bytes: 2 for valid, 8 for the date, three single bytes, two Int32 and two Int16. user_index
    ''' is used as an index into Kuser.
    ''' </summary>
    Public Structure Audit_Set
        Dim valid As Boolean
        Dim date_time As DateTime '8 Byte
        Dim ranking As Byte
        Dim user_index As Byte '0..NONE, 1..9 ,
        Dim disp As Byte
        Dim value_1 As Integer 'like min/max
        Dim value_2 As Integer 'like min/max
        Dim audit_type As Short
        Dim audit_code As Short
    End Structure
    ''' <summary>
    ''' Index 0 is unused. The file reserves room for 1000 entries (32000 bytes, ending at byte
    ''' 64000), but K7_File_Read, K7_File_Write and Write_AuditEvent go no higher than entry 200.
    ''' </summary>
    Public Audit(1000) As Audit_Set

    ''' <summary>
    ''' Both vessel blocks of the loaded procedure file. Indices 0 and 1 match the vx argument of
    ''' Record_ProcHeader and Record_ProcDef, and ProcDef is indexed as [block, slot]. The Copy_*
    ''' routines pick a block by the vessel value they are given, so that value must be 0 or 1.
    ''' </summary>
    Public ProcHeader(1) As Kprhead_RecordType
    ''' <summary>
    ''' newPHeader/newDef and tmpPHeader/tmpDef are edit buffers that the Copy_* routines fill and
    ''' read. In this module, newDef reaches a file through Copy_newDef_to_ProcDef followed by
    ''' ProcFile_Write.
    ''' </summary>
    Public newPHeader As Kprhead_RecordType
    Public tmpPHeader As Kprhead_RecordType
    Public ProcDef(1, 9) As Kproc_Record
    Public newDef(9) As Kproc_Record
    Public tmpDef(9) As Kproc_Record

    ''' <summary>
    ''' Test slots 1..100 (index 0 unused), stored at 64000 + (index-1)*2560. Kglobal.TestCnt says
    ''' how many of them are read and written.
    ''' </summary>
    Public Ktests(100) As Ktests_RecordType
    Public SimCurve_valid As Boolean
    ''' <summary>
    ''' Five simulation curves, indices 0..4, kept in SimCurve.dat at ix*2560 with the same layout
    ''' as a test slot.
    ''' </summary>
    Public SimCurve(4) As Ktests_RecordType


    Public Const aTestNo As Short = 1
    Public Const aSerieNo As Short = 2
    Public Const aProc_No As Short = 3

    Public Const aResolution As Short = 5
    Public Const aCalculation As Short = 6
    Public Const atvSet As Short = 7
    Public Const aIE As Short = 8

    Public Const aIgnSource As Short = 10

    Public Const aXPar As Short = 11
    Public Const aConc As Short = 12
    Public Const aConcType As Short = 13
    Public Const aXParMax As Short = 14
    Public Const aXParType As Short = 15
    Public Const aEvaluation As Short = 16
    Public Const acFilter As Short = 17
    Public Const aPu As Short = 18
    Public Const aTu As Short = 19

    Public Const aPex As Short = 21
    Public Const aPm As Short = 22
    Public Const adPdt As Short = 23
    Public Const aPd As Short = 24
    Public Const atd As Short = 25
    Public Const atvEff As Short = 26
    Public Const at1 As Short = 27
    Public Const at2 As Short = 28
    Public Const aPi As Short = 29
    Public Const aKmax As Short = 30

    Public Const sNone As Short = 0
    Public Const sChem As Short = 1
    Public Const sCond As Short = 2
    Public Const sPerm As Short = 3
    Public Const sWire As Short = 4

    Public Const tDust As Short = 0
    Public Const tGas As Short = 1

    Public Const xNone As Short = 0
    Public Const xO2 As Short = 1
    Public Const xDiv1 As Short = 2
    Public Const xDiv10 As Short = 3
    Public Const xDiv100 As Short = 4
    ''' <summary>
    ''' Interpolation codes for Kproc.Interpolation and ProcDef. ProcFile_Default uses iLinear by
    ''' name for most slots and the literal 2, equal to iNone, for the first default slot.
    ''' </summary>
    Public Const iLinear As Short = 0
    Public Const iSpline As Short = 1
    Public Const iNone As Short = 2

    'keyfile.dat
    Private Ifs As IO.FileStream
    ''' <summary>
    ''' Iw and Ir wrap Ifs, the one stream that every Record_* routine uses, so they share its
    ''' Position. This is why each routine sets Position itself before reading or writing a block.
    ''' Opening any file in this module first closes whatever these fields held before.
    ''' </summary>
    Private Iw As IO.BinaryWriter
    Private Ir As IO.BinaryReader
    '---------------------------------------------------------------------------------------------------------
    Sub Record_Kproduct(ByVal write As Boolean)
        ' The product name lives at byte 0 as a length-prefixed string of at most 126 characters,
        ' and Kglobal starts at byte 256. Like the other keyfile routines, this one does nothing
        ' once FailNo is set, so a single earlier failure skips every later section of the same
        ' open.
        If K_GBL.FailNo <> 0 Then Exit Sub
        Try
            If write Then
                Write_String(0, 126, Kproduct)
            Else
                Kproduct = Read_String(0)
            End If
        Catch ex As Exception
            ' Err.Number is filled from the caught exception. The nonzero FailNo then stops every
            ' later gated Record_* call until the next K7_File_Open resets it.
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Record_Kproduct")
        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------
    Sub Record_Kglobal(ByVal write As Boolean)
        If K_GBL.FailNo <> 0 Then Exit Sub

        Try
            ' Fixed offset 256. The fields follow in this exact order, 30 bytes in all, and the
            ' read branch has to mirror the write order, because nothing in the file marks where
            ' one field ends and the next begins.
            Ifs.Position = 256

            If write Then
                ' FileVersion is written first so that K7_File_Read can reject versions above 7000
                ' as soon as this record is in.
                Iw.Write(Kglobal.FileVersion)
                ' Booleans are written as Int16 through CShort, so True is stored as -1 and False
                ' as 0. On read, CBool maps any nonzero value back to True.
                Iw.Write(CShort(Kglobal.is_upgrade))
                ' Dates are stored as OLE Automation doubles through ToOADate and are turned back
                ' with DateTime.FromOADate on read.
                Iw.Write(Kglobal.init_date.ToOADate)
                Iw.Write(CShort(Kglobal.saved_as))
                Iw.Write(CShort(Kglobal.modified))
                Iw.Write(CShort(Kglobal.locked))
                Iw.Write(CShort(Kglobal.with_audit))
                Iw.Write(Kglobal.last_audit)
                Iw.Write(Kglobal.TestCnt)
                Iw.Write(Kglobal.Proc_act)
                Iw.Write(Kglobal.coCode)
            Else
                Kglobal.FileVersion = Ir.ReadInt16()
                Kglobal.is_upgrade = CBool(Ir.ReadInt16())
                Kglobal.init_date = DateTime.FromOADate(Ir.ReadDouble())
                Kglobal.saved_as = CBool(Ir.ReadInt16())
                Kglobal.modified = CBool(Ir.ReadInt16())
                Kglobal.locked = CBool(Ir.ReadInt16())
                Kglobal.with_audit = CBool(Ir.ReadInt16())
                Kglobal.last_audit = Ir.ReadInt16()
                Kglobal.TestCnt = Ir.ReadInt16()
                Kglobal.Proc_act = Ir.ReadInt16()
                Kglobal.coCode = Ir.ReadInt32()
            End If
        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Record_Kglobal")
        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------
    Sub Record_Kuser(ByVal index As Integer, ByVal write As Boolean)
        Dim myPos As Integer
        If K_GBL.FailNo <> 0 Then Exit Sub
        ' Slots outside 0..9 are ignored without any message.
        If index < 0 Or index > 9 Then Exit Sub

        Try
            ' Each user takes 256 bytes starting at (10 + 2*index)*128. Index 0 starts at 1280 and
            ' index 9 at 3584, so the last slot ends at 3840, which is where Kinfo begins.
            myPos = (cComment + 2 * index) * 128

            Ifs.Position = myPos
            With Kuser(index)
                If write Then
                    Iw.Write(CShort(.audit))
                    Iw.Write(CShort(.activated))
                    Iw.Write(CShort(.automatic))
                    Iw.Write(.status)
                    Iw.Write(.power)
                    ' The numeric part takes 14 bytes. The three strings follow at fixed offsets
                    ' inside the slot, not directly after these fields, so the write and the read
                    ' use the same absolute positions.
                    Iw.Write(.coCode)
                    ' Limits are 14 characters for the password and 30 each for name and
                    ' signature. Write_String cuts longer text to maxlen-1 characters, so a
                    ' 20-character password is stored as its first 13.
                    Write_String(myPos + 96, 14, .password)
                    Write_String(myPos + 128, 30, .username)
                    Write_String(myPos + 192, 30, .signature)
                Else
                    .audit = CBool(Ir.ReadInt16())
                    .activated = CBool(Ir.ReadInt16())
                    .automatic = CBool(Ir.ReadInt16())
                    .status = Ir.ReadInt16()
                    .power = Ir.ReadInt16()
                    .coCode = Ir.ReadInt32()
                    ' The read offsets +96, +128 and +192 have to stay equal to the write offsets
                    ' above, because each string is located only by its position.
                    .password = Read_String(myPos + 96)
                    .username = Read_String(myPos + 128)
                    .signature = Read_String(myPos + 192)
                    ' Slots with no name or no signature, and active slots without a password,
                    ' are set to inactive: no audit, power 0. The stored values are replaced on the
                    ' next write.
                    If .username = "" Or .signature = "" Then
                        .activated = False
                        .status = cUserInactive
                        .audit = False
                        .power = 0
                    ElseIf .password = "" And .status = cUserActive Then
                        .activated = False
                        .status = cUserInactive
                        .audit = False
                        .power = 0
                    End If
                End If
            End With
        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Record_Kuser")
        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------
    Sub Record_Kinfo(ByVal index As Integer, ByVal write As Boolean)
        If K_GBL.FailNo <> 0 Then Exit Sub
        ' Index 0 is never stored; indices 1..cSpare (20) are.
        If index < 1 Or index > cSpare Then Exit Sub
        Dim myPos As Integer

        Try
            ' Index 1 lands at 30*128 = 3840 and index 20 at 68*128 = 8704. Each block is 256
            ' bytes, so this area ends at 8960, where Kproc starts.
            myPos = (30 + 2 * (index - 1)) * 128
            If write Then
                ' At most 126 characters are kept, and longer text is cut to 125. Comment_to_Kinfo
                ' splits the comment into chunks of exactly 126 characters, so its chunks are
                ' never cut here.
                Write_String(myPos, 126, Kinfo(index))
            Else
                Kinfo(index) = Read_String(myPos)
            End If
        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Record_Kinfo")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the free-text comment by joining Kinfo(10..17) in order and trimming trailing
    ''' whitespace. It is the reverse of Comment_to_Kinfo, except that trailing spaces are not
    ''' restored.
    ''' </summary>
    Public Function Kinfo_to_Comment() As String 'public
        Dim myTxt As String = ""
        Dim ix As Integer
        On Error Resume Next

        For ix = 0 To 7
            myTxt &= Kinfo(cComment + ix)
        Next
        Return myTxt.TrimEnd
    End Function
    ''' <summary>
    ''' Splits txt into 126-character chunks across Kinfo(10..17) and returns True if it differed
    ''' from the stored comment. For example, 300 characters give slot 10 characters 1..126, slot 11
    ''' characters 127..252 and slot 12 characters 253..300, and slots 13..17 become empty. Text
    ''' beyond 8*126 = 1008 characters is dropped.
    ''' </summary>
    Public Function Comment_to_Kinfo(ByVal txt As String) As Boolean 'public
        Dim a1, a2 As Integer
        Dim Modified As Boolean = False
        Dim ix, l As Integer
        Dim ct As String = ""
        On Error Resume Next

        'if the TELTEFEN-file comment was NOT modified then do not save it
        For ix = 0 To 7
            ct &= Kinfo(cComment + ix)
        Next
        ' The stored chunks are compared after TrimEnd but txt is compared as given, so input that
        ' ends in spaces always counts as modified.
        If txt = ct.TrimEnd() Then Return Modified

        Modified = True
        l = txt.Length
        For ix = 0 To 7
            ' a1 is the 0-based start of chunk ix and a2 its end, clamped to the text length; Mid
            ' is 1-based, hence a1 + 1. For ix = 2 and a 300-character text, a1 = 252 and a2 =
            ' 300, giving Mid(txt, 253, 48).
            a1 = ix * 126
            a2 = a1 + 126
            If l > a1 Then
                If a2 > l Then a2 = l
                If Kinfo(cComment + ix) <> Mid(txt, a1 + 1, a2 - a1) Then
                    Kinfo(cComment + ix) = Mid(txt, a1 + 1, a2 - a1)
                End If
            Else
                ' Chunks past the end of the text are cleared, so a shorter comment leaves no tail
                ' of the old one behind.
                Kinfo(cComment + ix) = ""
            End If
        Next
        Return Modified
    End Function
    '---------------------------------------------------------------------------------------------------------
    Sub Record_Kproc(ByVal index As Integer, ByVal write As Boolean)
        Dim myPos As Integer
        If K_GBL.FailNo <> 0 Then Exit Sub
        If index < 0 Or index > 9 Then Exit Sub

        Try
            ' Slot index starts at 8960 + index*512. Index 0 is at 8960 and index 9 at 13568,
            ' which ends at 14080, where Kprhead begins.
            myPos = 35 * 256 + index * 512
            Ifs.Position = myPos
            With Kproc(index)
                If write Then
                    Iw.Write(.Ptype)
                    Iw.Write(.TestCnt)
                    Iw.Write(.TestAct)
                    Iw.Write(.SerieAct)
                    Iw.Write(.IgnSource)
                    Iw.Write(.ConcType)
                    Iw.Write(.XParType)
                    Iw.Write(.cFilter)
                    Iw.Write(.tvSet)
                    Iw.Write(.IE)
                    Iw.Write(.Pm_NI)
                    Iw.Write(.Pex_NI)
                    Iw.Write(.Conc)
                    Iw.Write(.XPar)
                    Iw.Write(.XParMax)
                    Iw.Write(.Pu)
                    Iw.Write(.Tu)

                    Iw.Write(CShort(.modified))
                    Iw.Write(CShort(.show_Pmax))
                    Iw.Write(CShort(.show_dPdt))
                    Iw.Write(CShort(.show_Kmax))
                    Iw.Write(CShort(.show_LEL))
                    Iw.Write(CShort(.show_LOC))
                    Iw.Write(CShort(.show_t1min))

                    ' The settings block ends at +66 (8 Int16, 9 Single and 7 Int16). The position
                    ' jumps to +78, and the next block of 12 Single and 6 Int16 ends at +138
                    ' before the jump to +150.
                    Ifs.Position = myPos + 78
                    Iw.Write(.Pmax)
                    Iw.Write(.dPdt)
                    Iw.Write(.Kmax)
                    Iw.Write(.LEL)
                    Iw.Write(.LOC)
                    Iw.Write(.t1min)
                    Iw.Write(.tol_Pmax)
                    Iw.Write(.tol_dPdt)
                    Iw.Write(.tol_Kmax)
                    Iw.Write(.tol_LEL)
                    Iw.Write(.tol_LOC)
                    Iw.Write(.tol_t1min)
                    ' err_t1min is written before err_LEL and err_LOC, in a different order from
                    ' the structure. The read branch uses the same order as here, and the two have
                    ' to stay matched.
                    Iw.Write(.err_Pmax)
                    Iw.Write(.err_dPdt)
                    Iw.Write(.err_Kmax)
                    Iw.Write(.err_t1min)
                    Iw.Write(.err_LEL)
                    Iw.Write(.err_LOC)

                    Ifs.Position = myPos + 150
                    Iw.Write(.Interpolation)
                    Iw.Write(.Pic1_X)
                    Iw.Write(.Pic1_Y)
                    Iw.Write(.Pic2_X)
                    Iw.Write(.Pic2_Y)
                    ' Colours are stored as Int32 ARGB values, the form that ProcFile_Default
                    ' produces with Color.ToArgb.
                    Iw.Write(.SCol)
                    Iw.Write(.MCol)
                    Iw.Write(.XCol)

                    ' Name takes up to 64 characters at +192, XParName and XParUnit use cComment
                    ' (10) as their length limit, and Inertgas takes 30. The offsets +324, +348
                    ' and +372 leave room for each length-prefixed string inside the 512-byte
                    ' slot.
                    Write_String(myPos + 192, 64, .Name)
                    Write_String(myPos + 324, cComment, .XParName)
                    Write_String(myPos + 348, cComment, .XParUnit)
                    Write_String(myPos + 372, 30, .Inertgas)
                Else
                    .Ptype = Ir.ReadInt16()
                    .TestCnt = Ir.ReadInt16()
                    .TestAct = Ir.ReadInt16()
                    .SerieAct = Ir.ReadInt16()
                    .IgnSource = Ir.ReadInt16()
                    .ConcType = Ir.ReadInt16()
                    .XParType = Ir.ReadInt16()
                    .cFilter = Ir.ReadInt16()
                    .tvSet = Ir.ReadSingle()
                    .IE = Ir.ReadSingle()
                    .Pm_NI = Ir.ReadSingle()
                    .Pex_NI = Ir.ReadSingle()
                    .Conc = Ir.ReadSingle()
                    .XPar = Ir.ReadSingle()
                    .XParMax = Ir.ReadSingle()
                    .Pu = Ir.ReadSingle()
                    .Tu = Ir.ReadSingle()

                    .modified = CBool(Ir.ReadInt16())
                    .show_Pmax = CBool(Ir.ReadInt16())
                    .show_dPdt = CBool(Ir.ReadInt16())
                    .show_Kmax = CBool(Ir.ReadInt16())
                    .show_LEL = CBool(Ir.ReadInt16())
                    .show_LOC = CBool(Ir.ReadInt16())
                    .show_t1min = CBool(Ir.ReadInt16())

                    Ifs.Position = myPos + 78

                    .Pmax = Ir.ReadSingle()
                    .dPdt = Ir.ReadSingle()
                    .Kmax = Ir.ReadSingle()
                    .LEL = Ir.ReadSingle()
                    .LOC = Ir.ReadSingle()
                    .t1min = Ir.ReadSingle()
                    .tol_Pmax = Ir.ReadSingle()
                    .tol_dPdt = Ir.ReadSingle()
                    .tol_Kmax = Ir.ReadSingle()
                    .tol_LEL = Ir.ReadSingle()
                    .tol_LOC = Ir.ReadSingle()
                    .tol_t1min = Ir.ReadSingle()
                    .err_Pmax = Ir.ReadInt16()
                    .err_dPdt = Ir.ReadInt16()
                    .err_Kmax = Ir.ReadInt16()
                    .err_t1min = Ir.ReadInt16()
                    .err_LEL = Ir.ReadInt16()
                    .err_LOC = Ir.ReadInt16()

                    Ifs.Position = myPos + 150
                    .Interpolation = Ir.ReadInt16()
                    .Pic1_X = Ir.ReadInt16()
                    .Pic1_Y = Ir.ReadInt16()
                    .Pic2_X = Ir.ReadInt16()
                    .Pic2_Y = Ir.ReadInt16()
                    .SCol = Ir.ReadInt32()
                    .MCol = Ir.ReadInt32()
                    .XCol = Ir.ReadInt32()

                    .Name = Read_String(myPos + 192)
                    .XParName = Read_String(myPos + 324)
                    .XParUnit = Read_String(myPos + 348)
                    .Inertgas = Read_String(myPos + 372)
                End If
            End With
        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Record_Kproc")
        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------
    Sub Record_Kprhead(ByVal write As Boolean)
        If K_GBL.FailNo <> 0 Then Exit Sub
        ' The header block is at 55*256 = 14080 and has 512 bytes up to Kequipm at 14592.
        Dim myPos As Integer = 55 * 256

        Try
            Ifs.Position = myPos
            If write Then
                ' The numeric fields end at +14 (three Int16 and a double), and the strings start
                ' at +96. The order here is version, is_upgrade, modified and then the date, which
                ' differs from Kglobal.
                Iw.Write(Kprhead.FileVersion)
                Iw.Write(CShort(Kprhead.is_upgrade))
                Iw.Write(CShort(Kprhead.modified))
                Iw.Write(Kprhead.modi_date.ToOADate)
                Write_String(myPos + 96, 14, Kprhead.password)
                Write_String(myPos + 128, 30, Kprhead.username)
                Write_String(myPos + 192, 30, Kprhead.signature)
                Write_String(myPos + 256, 126, Kprhead.filename)
            Else
                Kprhead.FileVersion = Ir.ReadInt16()
                Kprhead.is_upgrade = CBool(Ir.ReadInt16())
                Kprhead.modified = CBool(Ir.ReadInt16())
                Kprhead.modi_date = System.DateTime.FromOADate(Ir.ReadDouble())
                Kprhead.password = Read_String(myPos + 96)
                Kprhead.username = Read_String(myPos + 128)
                Kprhead.signature = Read_String(myPos + 192)
                Kprhead.filename = Read_String(myPos + 256)
            End If
        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Record_Kprhead")
        End Try
    End Sub
    Sub Record_Kequipm(ByVal write As Boolean)
        ' The block is at 57*256 = 14592. The numeric fields take 40 bytes, and the four strings
        ' sit at +100, +200, +300 and +400 with at most 48 characters each.
        Dim myPos As Integer = 57 * 256
        If K_GBL.FailNo <> 0 Then Exit Sub

        Try
            Ifs.Position = myPos

            If write Then
                Iw.Write(Kequipm.Vessel)
                Iw.Write(Kequipm.Sensor)
                Iw.Write(Kequipm.InterfaceNo)
                Iw.Write(Kequipm.COM_Mode)
                Iw.Write(Kequipm.Vessel_serial)
                Iw.Write(Kequipm.Vessel_unit)
                Iw.Write(Kequipm.Vessel_date.ToOADate)
                Iw.Write(Kequipm.Ctrlsys_serial)
                Iw.Write(Kequipm.Ctrlsys_unit)
                Iw.Write(Kequipm.Ctrlsys_date.ToOADate)
                Write_String(myPos + 100, 48, Kequipm.nozzle)
                Write_String(myPos + 200, 48, Kequipm.origin)
                Write_String(myPos + 300, 48, Kequipm.ctrlsys)
                Write_String(myPos + 400, 48, Kequipm.igniters)
            Else
                Kequipm.Vessel = Ir.ReadInt16()
                Kequipm.Sensor = Ir.ReadInt16()
                Kequipm.InterfaceNo = Ir.ReadInt16()
                Kequipm.COM_Mode = Ir.ReadInt16()
                Kequipm.Vessel_serial = Ir.ReadInt32()
                Kequipm.Vessel_unit = Ir.ReadInt32()
                Kequipm.Vessel_date = DateTime.FromOADate(Ir.ReadDouble())
                Kequipm.Ctrlsys_serial = Ir.ReadInt32()
                Kequipm.Ctrlsys_unit = Ir.ReadInt32()
                Kequipm.Ctrlsys_date = DateTime.FromOADate(Ir.ReadDouble())
                Kequipm.nozzle = Read_String(myPos + 100)
                Kequipm.origin = Read_String(myPos + 200)
                Kequipm.ctrlsys = Read_String(myPos + 300)
                Kequipm.igniters = Read_String(myPos + 400)
            End If
        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Record_Kequipm")
        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------
    Sub Record_Audit(ByVal ano As Integer, ByVal write As Boolean)
        Dim myPos As Integer
        If K_GBL.FailNo <> 0 Then Exit Sub

        Try
            ' With auditing off, both reads and writes skip, so the Audit array keeps whatever it
            ' held before.
            If Not Kglobal.with_audit Then Exit Sub
            If ano < 1 Or ano > 1000 Then Exit Sub
            ' Entry ano sits at 32000 + (ano-1)*32. Entry 200, the highest used elsewhere in this
            ' module, is at 38368.
            myPos = (125 * 256 + (ano - 1) * 32)
            Ifs.Position = myPos
            With Audit(ano)
                If write Then
                    Iw.Write(CShort(.valid))
                    Iw.Write(.date_time.ToOADate)
                    Iw.Write(.ranking)
                    Iw.Write(.user_index)
                    Iw.Write(.disp)
                    Iw.Write(.value_1)
                    Iw.Write(.value_2)
                    Iw.Write(.audit_type)
                    Iw.Write(.audit_code)
                Else
                    .valid = CBool(Ir.ReadInt16())
                    .date_time = DateTime.FromOADate(Ir.ReadDouble())
                    .ranking = Ir.ReadByte
                    .user_index = Ir.ReadByte
                    .disp = Ir.ReadByte
                    .value_1 = Ir.ReadInt32
                    .value_2 = Ir.ReadInt32
                    .audit_type = Ir.ReadInt16
                    .audit_code = Ir.ReadInt16
                End If
            End With
        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Record_Audit")
        End Try
    End Sub
    Sub Record_Ktests(ByVal index As Integer, ByVal write As Boolean)
        Dim ix As Integer
        Dim myPos As Integer
        If K_GBL.FailNo <> 0 Then Exit Sub
        If index < 1 Or index > 100 Then Exit Sub

        Try
            ' The test index is 1-based. Index 1 is at 64000, and index 100 is at 317440, whose
            ' record ends at 320000, the largest file size K7_File_Open accepts for reading.
            myPos = 250 * 256 + (index - 1) * 2560 'every record is 2560 Bytes
            Ifs.Position = myPos
            With Ktests(index)
                If write Then
                    Iw.Write(.test_date.ToOADate)
                    Iw.Write(.user_index)
                    Iw.Write(CShort(.valid))
                    Iw.Write(.SerieNo)
                    Iw.Write(.Proc_No)
                    Iw.Write(CShort(.with_curve))
                    Iw.Write(.Resolution)
                    Iw.Write(CShort(.Calculation))
                    Iw.Write(.IgnSource)
                    Iw.Write(.ConcType)
                    Iw.Write(.XParType)
                    Iw.Write(.Evaluation)
                    Iw.Write(.cFilter)
                    Iw.Write(.tvSet)
                    Iw.Write(.IE)
                    Iw.Write(.Conc)
                    Iw.Write(.XPar)
                    Iw.Write(.XParMax)
                    Iw.Write(.Pu)
                    Iw.Write(.Tu)
                    ' The settings block ends at +62. The sub-blocks then start at the fixed
                    ' offsets +100, +200, +300 and +400 whatever the length of the block before
                    ' them, so each block always sits at the same place.
                    Iw.Write(CShort(.modified))

                    Ifs.Position = myPos + 100
                    Iw.Write(.Pex)
                    Iw.Write(.Pm)
                    Iw.Write(.dPdt)
                    Iw.Write(.Pd)
                    Iw.Write(.td)
                    Iw.Write(.tvEff)
                    Iw.Write(.t1)
                    Iw.Write(.t2)
                    Iw.Write(.tp)
                    Iw.Write(.tz)
                    Iw.Write(.Pa)
                    Iw.Write(.Pz)
                    Iw.Write(.wpy)
                    Iw.Write(.wpx)
                    Iw.Write(.Pi)
                    Iw.Write(.PexFlag)
                    Iw.Write(.PmFlag)
                    Iw.Write(.dPdtFlag)
                    Iw.Write(.PdFlag)
                    Iw.Write(.tdFlag)
                    Iw.Write(.tvEffFlag)
                    Iw.Write(.t1Flag)
                    Iw.Write(.t2Flag)
                    Iw.Write(.PiFlag)
                    Iw.Write(.IEFlag)

                    Ifs.Position = myPos + 200
                    Iw.Write(.C1_Pex)
                    Iw.Write(.C1_Pm)
                    Iw.Write(.C1_dPdt)
                    Iw.Write(.C1_Pd)
                    Iw.Write(.C1_td)
                    Iw.Write(.C1_tvEff)
                    Iw.Write(.C1_t1)
                    Iw.Write(.C1_t2)
                    Iw.Write(.C1_tp)
                    Iw.Write(.C1_tz)
                    Iw.Write(.C1_Pa)
                    Iw.Write(.C1_Pz)
                    Iw.Write(.C1_Pi)
                    Iw.Write(.C1_dPdta)
                    Iw.Write(.C1_wpya)
                    Iw.Write(.C1_wpxa)
                    Iw.Write(.C1_dPdtb)
                    Iw.Write(.C1_wpyb)
                    Iw.Write(.C1_wpxb)

                    Ifs.Position = myPos + 300
                    Iw.Write(.C2_Pex)
                    Iw.Write(.C2_Pm)
                    Iw.Write(.C2_dPdt)
                    Iw.Write(.C2_Pd)
                    Iw.Write(.C2_td)
                    Iw.Write(.C2_tvEff)
                    Iw.Write(.C2_t1)
                    Iw.Write(.C2_t2)
                    Iw.Write(.C2_tp)
                    Iw.Write(.C2_tz)
                    Iw.Write(.C2_Pa)
                    Iw.Write(.C2_Pz)
                    Iw.Write(.C2_Pi)
                    Iw.Write(.C2_dPdta)
                    Iw.Write(.C2_wpya)
                    Iw.Write(.C2_wpxa)
                    Iw.Write(.C2_dPdtb)
                    Iw.Write(.C2_wpyb)
                    Iw.Write(.C2_wpxb)

                    Ifs.Position = myPos + 400
                    Iw.Write(.O_Ymin)
                    Iw.Write(.O_Ymax)
                    Iw.Write(.O_Xmin)
                    Iw.Write(.O_Xmax)
                    Iw.Write(.P_Ymin)
                    Iw.Write(.P_Ymax)
                    Iw.Write(.P_Xmin)
                    Iw.Write(.P_Xmax)
                    ' The comment is limited to 50 characters at +450. With plain ASCII text it
                    ' needs at most 51 bytes including the length prefix, so it ends by +501,
                    ' before the curve data at +556.
                    Write_String(myPos + 450, 50, .comment)

                    ' Samples 0..500 are written as Int16, which is 501 * 2 = 1002 bytes. That is
                    ' why pressure_2 starts at +556 + 1002 = +1558.
                    Ifs.Position = myPos + 556
                    For ix = 0 To 500
                        Iw.Write(.pressure_1(ix))
                    Next
                    Ifs.Position = myPos + 556 + 1002
                    For ix = 0 To 500
                        Iw.Write(.pressure_2(ix))
                    Next
                Else
                    ' The read order mirrors the write branch field by field. A change to one side
                    ' has to be made to the other side and to Record_SimCurve, which uses the same
                    ' layout.
                    .test_date = DateTime.FromOADate(Ir.ReadDouble())
                    .user_index = Ir.ReadInt16()
                    .valid = CBool(Ir.ReadInt16())
                    .SerieNo = Ir.ReadInt16
                    .Proc_No = Ir.ReadInt16
                    .with_curve = CBool(Ir.ReadInt16())
                    .Resolution = Ir.ReadInt16
                    .Calculation = CBool(Ir.ReadInt16())
                    .IgnSource = Ir.ReadInt16
                    .ConcType = Ir.ReadInt16
                    .XParType = Ir.ReadInt16
                    .Evaluation = Ir.ReadInt16
                    .cFilter = Ir.ReadInt16
                    .tvSet = Ir.ReadSingle
                    .IE = Ir.ReadSingle
                    .Conc = Ir.ReadSingle
                    .XPar = Ir.ReadSingle
                    .XParMax = Ir.ReadSingle
                    .Pu = Ir.ReadSingle
                    .Tu = Ir.ReadSingle
                    .modified = CBool(Ir.ReadInt16())

                    Ifs.Position = myPos + 100
                    .Pex = Ir.ReadSingle
                    .Pm = Ir.ReadSingle
                    .dPdt = Ir.ReadSingle
                    .Pd = Ir.ReadSingle
                    .td = Ir.ReadSingle
                    .tvEff = Ir.ReadSingle
                    .t1 = Ir.ReadSingle
                    .t2 = Ir.ReadSingle
                    .tp = Ir.ReadSingle
                    .tz = Ir.ReadSingle
                    .Pa = Ir.ReadSingle
                    .Pz = Ir.ReadSingle
                    .wpy = Ir.ReadSingle
                    .wpx = Ir.ReadSingle
                    .Pi = Ir.ReadSingle
                    .PexFlag = Ir.ReadInt16
                    .PmFlag = Ir.ReadInt16
                    .dPdtFlag = Ir.ReadInt16
                    .PdFlag = Ir.ReadInt16
                    .tdFlag = Ir.ReadInt16
                    .tvEffFlag = Ir.ReadInt16
                    .t1Flag = Ir.ReadInt16
                    .t2Flag = Ir.ReadInt16
                    .PiFlag = Ir.ReadInt16
                    .IEFlag = Ir.ReadInt16

                    Ifs.Position = myPos + 200
                    .C1_Pex = Ir.ReadSingle
                    .C1_Pm = Ir.ReadSingle
                    .C1_dPdt = Ir.ReadSingle
                    .C1_Pd = Ir.ReadSingle
                    .C1_td = Ir.ReadSingle
                    .C1_tvEff = Ir.ReadSingle
                    .C1_t1 = Ir.ReadSingle
                    .C1_t2 = Ir.ReadSingle
                    .C1_tp = Ir.ReadSingle
                    .C1_tz = Ir.ReadSingle
                    .C1_Pa = Ir.ReadSingle
                    .C1_Pz = Ir.ReadSingle
                    .C1_Pi = Ir.ReadSingle
                    .C1_dPdta = Ir.ReadSingle
                    .C1_wpya = Ir.ReadSingle
                    .C1_wpxa = Ir.ReadSingle
                    .C1_dPdtb = Ir.ReadSingle
                    .C1_wpyb = Ir.ReadSingle
                    .C1_wpxb = Ir.ReadSingle

                    Ifs.Position = myPos + 300
                    .C2_Pex = Ir.ReadSingle
                    .C2_Pm = Ir.ReadSingle
                    .C2_dPdt = Ir.ReadSingle
                    .C2_Pd = Ir.ReadSingle
                    .C2_td = Ir.ReadSingle
                    .C2_tvEff = Ir.ReadSingle
                    .C2_t1 = Ir.ReadSingle
                    .C2_t2 = Ir.ReadSingle
                    .C2_tp = Ir.ReadSingle
                    .C2_tz = Ir.ReadSingle
                    .C2_Pa = Ir.ReadSingle
                    .C2_Pz = Ir.ReadSingle
                    .C2_Pi = Ir.ReadSingle
                    .C2_dPdta = Ir.ReadSingle
                    .C2_wpya = Ir.ReadSingle
                    .C2_wpxa = Ir.ReadSingle
                    .C2_dPdtb = Ir.ReadSingle
                    .C2_wpyb = Ir.ReadSingle
                    .C2_wpxb = Ir.ReadSingle

                    Ifs.Position = myPos + 400
                    .O_Ymin = Ir.ReadSingle
                    .O_Ymax = Ir.ReadSingle
                    .O_Xmin = Ir.ReadSingle
                    .O_Xmax = Ir.ReadSingle
                    .P_Ymin = Ir.ReadSingle
                    .P_Ymax = Ir.ReadSingle
                    .P_Xmin = Ir.ReadSingle
                    .P_Xmax = Ir.ReadSingle

                    .comment = Read_String(myPos + 450)

                    Ifs.Position = myPos + 556
                    For ix = 0 To 500
                        .pressure_1(ix) = Ir.ReadInt16
                    Next
                    Ifs.Position = myPos + 556 + 1002
                    For ix = 0 To 500
                        .pressure_2(ix) = Ir.ReadInt16
                    Next
                End If
            End With
        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Record_Ktests")
        End Try
    End Sub
    '---------------------------------------------------------------------------------------------------------
    Function Product_Start() As Boolean
        ' Decides at start-up which product becomes current. A file named in K_GBL.open_this_file
        ' is loaded directly. Otherwise KeyFile.dat is read, and if that fails the last
        ' DefPath/DefFile is tried, first with the current reader and then through K_FILE_6. Only
        ' when all of these fail is a fresh product created. The function returns True on every
        ' path, so success or failure shows only in the globals.
        Product_Start = False
        ' A requested file that does not exist is skipped without a message. Nothing is loaded in
        ' that case, and the function still returns True.
        If K_GBL.open_this_file <> "" Then
            If IO.File.Exists(K_GBL.open_this_file) Then
                'save the used  DefFile,DefPath,DefPathFile
                K_GBL.prev_DefFile = DefFile
                K_GBL.prev_DefPath = DefPath
                DefFile = IO.Path.GetFileName(K_GBL.open_this_file)
                ' DefPath is the full path with the file name removed, keeping the trailing
                ' separator, so DefPath & DefFile rebuilds the full path.
                DefPath = Replace(IO.Path.GetFullPath(K_GBL.open_this_file), DefFile, "")
                ' If this file cannot be read, the message is shown and End stops the whole
                ' program.
                If Not K7_File_Read(K_GBL.open_this_file) Then
                    MsgBox("File not found:" & vbCrLf & K_GBL.open_this_file, MsgBoxStyle.Information, Nothing)
                    End
                End If
            End If
        Else
            If Not KeyFile_Read() Then
                'no valid keyfile: create new
                'Try to find the latest used DefFile...
                Try
                    ' CreatePath is applied to the remembered folder first. The previous file is
                    ' looked for only when both a folder and a name are known.
                    DefPath = K_SUBS.CreatePath(DefPath)
                    If DefPath <> "" And DefFile <> "" Then
                        K_GBL.DefPathFile = DefPath & DefFile

                        If IO.File.Exists(K_GBL.DefPathFile) Then
                            ' found file: first read K7, then K6!
                            If K7_File_Read(K_GBL.DefPathFile) Then
                                ' found K7-file: generate new keyfile
                                KeyFile_Write(False)
                                Product_Start = True
                            ElseIf K_FILE_6.K6_File_Read(DefPath, DefFile) Then
                                KeyFile_Write(False)
                                Product_Start = True
                            End If
                        End If
                    End If
                Catch ex As Exception
                    'nothing to do
                End Try

                ' Reached when neither a keyfile nor a previous product could be loaded. A new
                ' name comes from Create_filename, KeyFile_New resets all globals and deletes the
                ' old keyfile, and KeyFile_Write(True) writes the new keyfile and copies it to
                ' DefPath & DefFile.
                If Not Product_Start Then
                    'no valid TELTEFEN7-file: create a new one!
                    DefFile = Create_filename(K_USER.Vessel, Now())
                    KeyFile_New(DefFile)
                    KeyFile_Write(True)
                    K_USER.USER_modified = True
                End If
            End If
        End If
        Return True
    End Function
    Function Product_New() As Boolean
        ' The default name is generated before the dialog opens and is offered as its file name,
        ' with the current folder as the start directory.
        Dim caller_DefFile As String = Create_filename(K_USER.Vessel, Now())
        Dim caller_DefPath As String = DefPath

        Dim prj As String 'full path and filename

        Product_New = False
        Try
            Call K_MAIN.Refresh()
            ' Pending edits from the form are written into KeyFile.dat and copied to the current
            ' product file before that product is replaced. Only the global record and the info
            ' section are rewritten.
            If Check_Info() Then
                Call KeyFile_Update(True, False, True, False, False, False, 0, 0, True)
            End If

            With K_MAIN.SaveFileDialog
                ' New Prjfile
                .Title = "New TELTEFEN-file"
                ' The filter follows the configured vessel, K_USER.Vessel, not the vessel of the
                ' file that is currently open.
                If K_USER.Vessel = V20L Then
                    .DefaultExt = "K20"
                    .Filter = "20-l-apparatus  (*.K20)|*.K20"
                Else
                    .DefaultExt = "1m3"
                    .Filter = "1m3 - vessel  (*.1m3)|*.1m3"
                End If
                .InitialDirectory = caller_DefPath
                .FileName = caller_DefFile
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    prj = .FileName
                    caller_DefFile = IO.Path.GetFileName(prj)
                    caller_DefPath = Replace(IO.Path.GetFullPath(prj), caller_DefFile, "")
                    ' Names of 126 characters or more are refused. This keeps the name within
                    ' Kinfo(1), where KeyFile_New stores it and where Write_String keeps up to 126
                    ' characters.
                    If caller_DefFile.Length < 126 Then
                        DefFile = caller_DefFile
                        DefPath = caller_DefPath
                        ' KeyFile_New resets every section and deletes the old keyfile.
                        ' KeyFile_Write(True) then writes a complete new keyfile and copies it to
                        ' the chosen path, which creates the product file there.
                        KeyFile_New(DefFile)
                        KeyFile_Write(True)
                        K_USER.USER_modified = True
                        Product_New = True
                    Else
                        MsgBox("Length of filename is limited to 126 characters ! ", MsgBoxStyle.Information, Nothing)
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Function
    Public Function Product_Open_Dialog() As Boolean
        Dim caller_File As String = DefFile
        Dim caller_Path As String = DefPath
        Dim prj As String = ""

        Product_Open_Dialog = False
        Try
            ' This is the same flush of form edits as in Product_New, done before the dialog so
            ' that the open file receives them before the globals are replaced.
            If Check_Info() Then
                KeyFile_Update(True, False, True, False, False, False, 0, 0, True)
            End If
            With K_MAIN.OpenFileDialog
                .Title = "Open  -  filename"
                .Filter = "20-l-apparatus  (*.K20)|*.K20|1m3 - vessel  (*.1m3)|*.1m3|TELTEFEN6 - file  (K*.*)|K*.*"
                ' FilterIndex is 1-based. Filter 3 (K*.*) is preselected for an upgraded file,
                ' filter 2 for a 1m3 vessel, and filter 1 otherwise.
                If Kglobal.is_upgrade Then
                    .DefaultExt = "*"
                    .FilterIndex = 3
                ElseIf Kequipm.Vessel = V1m3 Then
                    .DefaultExt = "1m3"
                    .FilterIndex = 2
                Else
                    .DefaultExt = "K20"
                    .FilterIndex = 1
                End If
                .InitialDirectory = caller_Path
                .FileName = caller_File
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    prj = .FileName
                    caller_File = IO.Path.GetFileName(prj)
                    caller_Path = Replace(IO.Path.GetFullPath(prj), caller_File, "")
                    ' The comparison is made on the upper-cased name, so the keyfile is refused in
                    ' any spelling of upper and lower case.
                    If caller_File.ToUpperInvariant = "KEYFILE.DAT" Then
                        MsgBox("Please do not open the keyfile ! ", MsgBoxStyle.Information, Nothing)
                    Else
                        ' The current-format reader is tried first and the K_FILE_6 reader second.
                        ' The first one that succeeds decides, and the result stays False if
                        ' neither does.
                        If K7_File_Read(prj) Then
                            Product_Open_Dialog = True
                        ElseIf K_FILE_6.K6_File_Read(caller_Path, caller_File) Then
                            Product_Open_Dialog = True
                        End If
                        If Product_Open_Dialog Then
                            ' import
                            K_GBL.DefPathFile = prj
                            DefPath = caller_Path
                            DefFile = caller_File
                            ' The loaded product is stored as KeyFile.dat without a copy back onto
                            ' the source file.
                            KeyFile_Write(False)
                            ' When the name stored in Kinfo(1) differs from the name the file was
                            ' opened under, the stored name moves to Kinfo(2) and the real name
                            ' takes its place. The info section is then rewritten and copied, and
                            ' KeyFile_Update takes DefFile from Kinfo(1).
                            If Kinfo(1) <> DefFile Then
                                Dim tmpF As String = Kinfo(1)
                                Kinfo(2) = tmpF
                                Kinfo(1) = DefFile
                                KeyFile_Update(False, False, True, False, False, False, 0, 0, True)
                            End If
                            K_USER.USER_modified = True
                        Else
                            MsgBox("cannot read a TELTEFEN8-file: " & vbCrLf & caller_File, MsgBoxStyle.Information, Nothing)
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Function
    Public Function Product_Save_Dialog() As Boolean
        ' A snapshot of everything the save changes: the file names, Kinfo 1 and 2, Kglobal and
        ' the users. Kglobal is a structure, so assignment copies it, and Kuser.Clone copies each
        ' element's fields into a new array. If KeyFile_Update fails, these values are put back.
        Dim caller_DefFile As String = DefFile
        Dim caller_DefPath As String = DefPath
        Dim caller_DefPathFile As String = K_GBL.DefPathFile
        Dim caller_File_1 As String = Kinfo(1)
        Dim caller_File_2 As String = Kinfo(2)
        Dim caller_Kglobal As Kglobal_RecordType = Kglobal
        Dim caller_Kuser() As Kuser_Record = CType(Kuser.Clone(), Kuser_Record())
        Dim ee As String = ""
        Dim Done As Boolean
        Dim caller_ledit As Boolean = False
        Dim bFirst As Boolean
        Dim ix, aix As Integer

        Product_Save_Dialog = False
        Try
            ' An unnamed product gets a generated name based on its own vessel and creation date.
            If DefFile = "" Then
                DefFile = Create_filename(Kequipm.Vessel, Kglobal.init_date)
            End If
            ' Upgraded and locked files get a name suffix (_i6 or _i7) added to the proposed name,
            ' so the name offered in the dialog differs from the source file's name.
            If Kglobal.is_upgrade Then
                caller_ledit = True
                DefFile = TELTEFEN_imported("6", Kequipm.Vessel, DefFile)
            ElseIf Kglobal.locked Then
                caller_ledit = True
                DefFile = TELTEFEN_imported("7", Kequipm.Vessel, DefFile)
            End If

            With K_MAIN.SaveFileDialog
                .Title = "Save TELTEFEN-file"
                .InitialDirectory = DefPath
                .FileName = DefFile
                If Kequipm.Vessel = V1m3 Then
                    .DefaultExt = "1m3"
                    .Filter = "1m3 - vessel  (*.1m3)|*.1m3"
                Else
                    .DefaultExt = "K20"
                    .Filter = "20-l-apparatus  (*.K20)|*.K20"
                End If

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    'New Prjfile
                    K_GBL.DefPathFile = .FileName

                    DefFile = IO.Path.GetFileName(K_GBL.DefPathFile)
                    DefPath = Replace(IO.Path.GetFullPath(K_GBL.DefPathFile), DefFile, "")

                    If DefFile.Length > 125 Then ee = "Length of filename is limited to 126 characters!"
                    If ee = "" Then
                        ' The previous Kinfo(1) name becomes Kinfo(2), so the saved file records
                        ' the name it was saved from.
                        Kinfo(2) = caller_File_1
                        Kinfo(1) = DefFile

                        ' Check_Info copies the form texts into Kproduct and Kinfo. Its result is
                        ' not needed here, because the info section is written in full below
                        ' anyway.
                        Check_Info()

                        Kglobal.saved_as = True
                        ' An upgraded file takes all users from allUser and marks as audited only
                        ' the slot whose name equals the current user's name. Its audit trail
                        ' starts again from 0, so the import event recorded below becomes entry 1.
                        If Kglobal.is_upgrade Then
                            For ix = 0 To 9
                                Kuser(ix).activated = allUser(ix).activated
                                Kuser(ix).automatic = allUser(ix).automatic
                                Kuser(ix).status = allUser(ix).status
                                Kuser(ix).power = allUser(ix).power
                                Kuser(ix).coCode = allUser(ix).coCode
                                Kuser(ix).password = allUser(ix).password
                                Kuser(ix).username = allUser(ix).username
                                Kuser(ix).signature = allUser(ix).signature
                                If Kuser(ix).username = myUser.username Then
                                    Kuser(ix).audit = True
                                Else
                                    Kuser(ix).audit = False
                                End If
                            Next
                            ' From here on the file counts as neither upgraded nor locked, so
                            ' later saves take the normal branch.
                            Kglobal.is_upgrade = False
                            Kglobal.locked = False
                            Kglobal.last_audit = 0 'truncate audit-file !
                            caller_ledit = True
                        ElseIf Kglobal.locked Then
                            ' loop over all keys
                            For aix = 1 To 9
                                ' For a locked file, slots 1..9 lose audit and activation. Only
                                ' users with a type 130 entry among the first last_audit audit
                                ' records get them back.
                                Kuser(aix).audit = False
                                Kuser(aix).activated = False
                            Next

                            If Kglobal.last_audit > 0 Then
                                ' user activates a user by logging in
                                For ix = 1 To Kglobal.last_audit
                                    If Audit(ix).audit_type = 130 Then
                                        ' user_index is used directly as the Kuser index, so it
                                        ' has to lie in 0..9.
                                        aix = Audit(ix).user_index
                                        Kuser(aix).audit = True
                                        Kuser(aix).activated = True
                                    End If
                                Next
                            End If

                            'is locked ?
                            Kglobal.locked = True
                            ' This is the same lock test as in K7_File_Read: any stored slot 1..9
                            ' that matches any allUser slot 1..9 by name and password unlocks the
                            ' file.
                            For ix = 1 To 9
                                For aix = 1 To 9
                                    If Kuser(ix).username <> "" And allUser(aix).username <> "" And Kuser(ix).password <> "" And allUser(aix).password <> "" Then
                                        If Kuser(ix).username.ToUpperInvariant = allUser(aix).username.ToUpperInvariant And Kuser(ix).password.ToUpperInvariant = allUser(aix).password.ToUpperInvariant Then
                                            Kglobal.locked = False : Exit For
                                        End If
                                    End If
                                Next
                                If Kglobal.locked = False Then Exit For
                            Next
                            ' add new user
                            bFirst = True
                            ' For an unlocked file, the current user's matching slot is marked
                            ' audited and active. If no slot matches, the first slot without audit
                            ' is filled from K_USER.Update_Kuser.
                            If Kglobal.locked = False Then
                                bFirst = True
                                For ix = 1 To 9
                                    If Kuser(ix).username <> "" And myUser.username <> "" And Kuser(ix).password <> "" And myUser.password <> "" Then
                                        If Kuser(ix).username.ToUpperInvariant = myUser.username.ToUpperInvariant And Kuser(ix).password.ToUpperInvariant = myUser.password.ToUpperInvariant Then
                                            Kuser(ix).audit = True
                                            Kuser(ix).activated = True
                                            bFirst = False
                                            Exit For
                                        End If
                                    End If
                                Next
                                If bFirst Then
                                    'not found
                                    For ix = 1 To 9
                                        If Kuser(ix).audit = False Then
                                            Call K_USER.Update_Kuser(ix)
                                            Kuser(ix).audit = True
                                            Kuser(ix).activated = True
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                            ' The saved copy is always unlocked, whatever the test above found.
                            Kglobal.locked = False
                            caller_ledit = True
                        Else
                            caller_ledit = False
                        End If

                        'write  LEDIT-BACKUP for TELTEFEN8 or K6
                        If caller_ledit Then
                            ' Imported and locked sources are logged as acoImport and ordinary
                            ' saves as acoFileSaved. Neither entry is written to disk
                            ' yet.
                            Call Write_AuditEvent(atyUserCmd, acoImport, 0, 0, 0, False)
                        Else '(OPEN,SAVE,SAVE AS...)
                            Call Write_AuditEvent(atyUserCmd, acoFileSaved, 0, 0, 0, False)
                        End If

                        ' Writes the global, user, info and procedure sections plus the single
                        ' audit entry just added (index last_audit), then copies KeyFile.dat to
                        ' the chosen path. On success, KeyFile_Update sets DefFile from Kinfo(1).
                        Done = KeyFile_Update(True, True, True, True, False, False, Kglobal.last_audit, 0, True)
                        If Done Then
                            Product_Save_Dialog = True
                        Else
                            ' Rollback: the names, Kinfo 1 and 2, Kglobal and the users return to
                            ' the snapshot taken on entry.
                            DefFile = caller_DefFile
                            DefPath = caller_DefPath
                            K_GBL.DefPathFile = caller_DefPathFile
                            Kinfo(1) = caller_File_1
                            Kinfo(2) = caller_File_2
                            Kglobal = caller_Kglobal
                            Array.Copy(caller_Kuser, Kuser, Kuser.Length)
                            ' Restore step: the global record, users and info texts are rewritten
                            ' with the old name, without a copy, so the keyfile matches the
                            ' product file still in use.
                            KeyFile_Update(True, True, True, False, False, False, 0, 0, False)
                        End If
                        ' Runs after both success and rollback, so the display follows whatever
                        ' state the globals ended in.
                        Call K_AUDIT.Refresh_Audit(False)
                        K_USER.USER_modified = True
                        Call K_MAIN.Show_KeyFile()
                    Else
                        MsgBox(ee, MsgBoxStyle.Information, Nothing)
                        DefFile = caller_DefFile
                        DefPath = caller_DefPath
                        K_GBL.DefPathFile = caller_DefPathFile
                    End If
                Else
                    ' The dialog was cancelled. Only DefFile needs restoring, because the import
                    ' suffix may have changed it, while DefPath was not touched.
                    DefFile = caller_DefFile
                End If
            End With
        Catch ex As Exception
        End Try
    End Function
    '---------------------------------------------------------------------------------------------------------
    '     Keyfile.dat            One Product Info
    '    we work always with MyPath + keyfile.dat
    '    given are a valid Ifs,Iread,Iwrite and FailNo        
    '---------------------------------------------------------------------------------------------------------
    Function KeyFile_Read() As Boolean
        KeyFile_Read = K7_File_Read(K_GBL.myPath & "KeyFile.dat")
    End Function
    ''' <summary>
    ''' Writes every section to KeyFile.dat with K7_File_Write. When do_copy is set and the write
    ''' succeeded, it copies the keyfile over DefPath &amp; DefFile unconditionally, because
    ''' create_new_file is True.
    ''' </summary>
    Function KeyFile_Write(ByVal do_copy As Boolean) As Boolean
        'only if not technician
        If K_USER.myUser.power = power.pViewer Then
            ' A viewer never writes the keyfile. The call still reports success, so callers
            ' carry on as if it had been saved.
            KeyFile_Write = True
            Exit Function
        End If

        'always write KeyFile.dat 
        KeyFile_Write = K7_File_Write(K_GBL.myPath & "KeyFile.dat")
        If KeyFile_Write And do_copy Then
            Call KeyFile_Copy(DefFile, DefPath, True)
        End If
    End Function
    ''' <summary>
    ''' Rewrites only the chosen sections of KeyFile.dat in place. Each Boolean selects a section,
    ''' and cAudit and cKtests each select one audit entry and one test slot, with 0 skipping them.
    ''' Because the file is opened with OpenOrCreate, the bytes of unselected sections stay as they
    ''' were. For example, Write_AuditEvent passes True, True, then False for the other sections
    ''' plus the new audit index, so only Kglobal, the users and that entry are written.
    ''' </summary>
    Function KeyFile_Update(ByVal cKglobal As Boolean, ByVal cKuser As Boolean, ByVal cKinfo As Boolean, ByVal cKproc As Boolean, _
        ByVal cKprhead As Boolean, ByVal cKequipm As Boolean, ByVal cAudit As Integer, ByVal cKtests As Integer, ByVal do_copy As Boolean) As Boolean
        Dim ix As Integer

        'only if not technician
        If K_USER.myUser.power = power.pViewer Then Return (True)

        Err.Clear()
        KeyFile_Update = False
        ' When the keyfile cannot be opened, nothing is written and the result is False.
        If K7_File_Open(K_GBL.myPath & "KeyFile.dat", True) Then
            If cKglobal Then
                Record_Kglobal(True)
            End If
            If cKuser Then
                For ix = 0 To 9
                    Record_Kuser(ix, True)
                Next
            End If
            If cKinfo Then
                Record_Kproduct(True)
                For ix = 1 To cSpare
                    Record_Kinfo(ix, True)
                Next
            End If
            If cKproc Then
                For ix = 0 To 9
                    Record_Kproc(ix, True)
                Next
            End If
            If cKprhead Then
                Record_Kprhead(True)
            End If
            If cKequipm Then
                Record_Kequipm(True)
            End If
            ' cAudit and cKtests are single indices, not counts, and each Record_* routine checks
            ' its own range.
            If cAudit > 0 Then
                Record_Audit(cAudit, True)
            End If
            If cKtests > 0 Then
                Record_Ktests(cKtests, True)
            End If
            K7_File_Close()

            If K_GBL.FailNo = 0 Then
                ' DefFile is taken from Kinfo(1) after every successful update, so the copy below
                ' goes to the name stored in the info section.
                DefFile = Kinfo(1)
                KeyFile_Update = True
                K_GBL.file_modi = False
                ' Upgraded files are not copied. Otherwise the result becomes the copy's result,
                ' so a failed copy returns False even though the keyfile itself was written.
                If do_copy And Not Kglobal.is_upgrade Then KeyFile_Update = KeyFile_Copy(DefFile, DefPath, True)
            End If
        End If
    End Function
    ''' <summary>
    ''' Copies KeyFile.dat from myPath to DestPath &amp; DestFile, overwriting the target. With
    ''' create_new_file, the copy is made even if the target does not exist yet. Without it, only an
    ''' existing target is overwritten, and an empty path or name does nothing. Upgraded files are
    ''' not copied, and any copy error is swallowed and reported as False.
    ''' </summary>
    Function KeyFile_Copy(ByVal DestFile As String, ByVal DestPath As String, ByVal create_new_file As Boolean) As Boolean
        Dim Source As String
        KeyFile_Copy = False
        If Kglobal.is_upgrade Then Exit Function

        Source = K_GBL.myPath & "KeyFile.dat"
        Dim Dest As String = ""
        Try
            If create_new_file Then 'allways create a copy when starting the program
                Dest = DestPath & DestFile
                My.Computer.FileSystem.CopyFile(Source, Dest, True)
                KeyFile_Copy = True
            ElseIf DestPath <> "" And DestFile <> "" Then
                'copy keyfile.dat to DestPath & DestFile if it already exists
                Dest = DestPath & DestFile
                If IO.File.Exists(Dest) Then
                    My.Computer.FileSystem.CopyFile(Source, Dest, True)
                    KeyFile_Copy = True
                End If
            End If
        Catch ex As Exception
            'nothing to do
        End Try
    End Function

    '-------------------------------------------------------------------------------------------
    Public Function K7_File_Open(ByVal myPathFile As String, ByVal write As Boolean) As Boolean
        ' Opens a product file and binds Ir and Iw to the same stream, after closing any earlier
        ' ones. FailNo is reset here, which lets the Record_* routines work again after an earlier
        ' failure.
        On Error Resume Next
        K_GBL.FailNo = 0

        K7_File_Open = False
        If Ir IsNot Nothing Then Ir.Close()
        If Iw IsNot Nothing Then Iw.Close()
        If Ifs IsNot Nothing Then Ifs.Close()

        Err.Clear()
        ' For reading, the file must exist and be 64000 to 320000 bytes long. 64000 = 250*256 is
        ' where test slot 1 begins, and 320000 adds 100 test slots of 2560 bytes each.
        If Not write Then
            If Not IO.File.Exists(myPathFile) Then Exit Function
            'Warning: there are old files saved with filesize less than 320kb
            Dim myFileInfo As New IO.FileInfo(myPathFile)
            If myFileInfo.Length < 64000 Then Exit Function
            If myFileInfo.Length > 320000 Then Exit Function
            Ifs = New IO.FileStream(myPathFile, IO.FileMode.Open, IO.FileAccess.Read)
        Else
            ' OpenOrCreate neither truncates an existing file nor requires it to exist, which is
            ' what lets KeyFile_Update rewrite parts of the keyfile in place.
            Ifs = New IO.FileStream(myPathFile, IO.FileMode.OpenOrCreate)
        End If
        ' Under On Error Resume Next, a failed FileStream constructor shows up only in Err.Number,
        ' and this check turns it into a False result.
        If Err.Number <> 0 Then Exit Function

        Ir = New IO.BinaryReader(Ifs)
        Iw = New IO.BinaryWriter(Ifs)

        K7_File_Open = True

    End Function
    ''' <summary>
    ''' Closes the reader, the writer and the stream. Any exception is shown in a message box
    ''' instead of being passed to the caller.
    ''' </summary>
    Public Sub K7_File_Close()
        Try
            If Ir IsNot Nothing Then Ir.Close()
            If Iw IsNot Nothing Then Iw.Close()
            If Ifs IsNot Nothing Then Ifs.Close()
        Catch ex As Exception
            MsgBox("The process failed:  K7_File_Close" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    '---------------------------------------------------------------------------------------------
    Public Function K7_File_Read(ByVal myPathFile As String) As Boolean
        ' Loads a whole product file into the module globals and then recomputes locking and user
        ' activation. Sections are read in file order. A failure in any of them sets FailNo, the
        ' rest are skipped and the result is False, but the globals may already hold part of the
        ' new file.
        K_GBL.FailNo = 0
        Err.Clear()
        K7_File_Read = False
        Dim ix, kx As Integer
        If K7_File_Open(myPathFile, False) Then
            Record_Kproduct(False)
            Record_Kglobal(False)

            ' Versions above 7000 are refused after Kproduct and Kglobal have already been
            ' overwritten by this file.
            If Kglobal.FileVersion > 7000 Then
                K7_File_Close()
                Exit Function
            End If
            For ix = 0 To 9
                Record_Kuser(ix, False)
            Next
            For ix = 1 To cSpare
                Record_Kinfo(ix, False)
            Next
            For ix = 0 To 9
                Record_Kproc(ix, False)
            Next
            Record_Kprhead(False)
            Record_Kequipm(False)

            ' Only audit entries 1..200 are loaded, and Record_Audit skips even these when
            ' with_audit is off.
            For ix = 1 To 200
                Record_Audit(ix, False)
            Next

            ' All 100 slots are first marked invalid so that slots beyond TestCnt carry no
            ' validity left from a previous file. Their other fields keep their old values.
            For ix = 1 To 100
                Ktests(ix).valid = False
                Ktests(ix).with_curve = False
            Next
            If Kglobal.TestCnt > 0 Then
                For ix = 1 To Kglobal.TestCnt
                    Record_Ktests(ix, False)
                Next
            End If
            K7_File_Close()
            If K_GBL.FailNo = 0 Then
                ' The user and lock logic below runs only for non-upgrade files. Upgraded files
                ' keep the user data exactly as read.
                If Not Kglobal.is_upgrade Then
                    For ix = 1 To 9
                        If Kuser(ix).username Is Nothing Then Kuser(ix).username = ""
                        If Kuser(ix).signature Is Nothing Then Kuser(ix).signature = ""
                        If Kuser(ix).password Is Nothing Then Kuser(ix).password = ""

                        ' A slot whose name or password is blank after Trim can be neither active
                        ' nor audited.
                        If Kuser(ix).username.Trim = "" Or Kuser(ix).password.Trim = "" Then
                            Kuser(ix).activated = False
                            Kuser(ix).audit = False
                        End If
                    Next

                    'is locked ?
                    Kglobal.locked = True
                    ' The file is unlocked if any stored user 1..9 matches any allUser slot 1..9
                    ' by name and password, ignoring case, and empty values never match. For
                    ' example, a stored 'OPERATOR'/'pw1' matches an allUser entry 'operator'/'PW1'
                    ' and unlocks the file.
                    For ix = 1 To 9
                        For kx = 1 To 9
                            If Kuser(ix).username <> "" And allUser(kx).username <> "" And Kuser(ix).password <> "" And allUser(kx).password <> "" Then
                                If Kuser(ix).username.ToUpperInvariant = allUser(kx).username.ToUpperInvariant And Kuser(ix).password.ToUpperInvariant = allUser(kx).password.ToUpperInvariant Then
                                    Kglobal.locked = False : Exit For
                                End If
                            End If
                        Next
                        If Kglobal.locked = False Then Exit For
                    Next
                    'by default: no set audit
                    For kx = 1 To 9
                        ' audit is cleared for every slot. Slots with both a name and a password
                        ' become active exactly when the file is unlocked.
                        Kuser(kx).audit = False
                        If Kuser(kx).username <> "" And Kuser(kx).password <> "" Then
                            Kuser(kx).activated = Not Kglobal.locked
                        End If
                    Next

                    If Kglobal.last_audit > 0 Then
                        ' user activates a user by logging in
                        For ix = 1 To Kglobal.last_audit
                            If Audit(ix).audit_type = 130 Then
                                kx = Audit(ix).user_index
                                ' kx must lie in 1..9 (cComment is 10 here) and point to a slot
                                ' with a non-empty name. Entries with any other index are ignored.
                                If 0 < kx And kx < cComment And Kuser(kx).username <> "" Then
                                    Kuser(kx).audit = True
                                    Kuser(kx).activated = True
                                End If
                            End If
                        Next
                    End If

                    ' In an unlocked file, the current user is marked audited and active in the
                    ' matching slot. If no slot matches, the first slot without audit is filled
                    ' through K_USER.Update_Kuser.
                    If Not Kglobal.locked Then
                        Dim bFirst As Boolean = True
                        For ix = 1 To 9
                            If Kuser(ix).username <> "" And myUser.username <> "" And Kuser(ix).password <> "" And myUser.password <> "" Then
                                If Kuser(ix).username.ToUpperInvariant = myUser.username.ToUpperInvariant And Kuser(ix).password.ToUpperInvariant = myUser.password.ToUpperInvariant Then
                                    Kuser(ix).audit = True
                                    Kuser(ix).activated = True
                                    bFirst = False
                                    Exit For
                                End If
                            End If
                        Next
                        If bFirst Then
                            'not found
                            For ix = 1 To 9
                                If Kuser(ix).audit = False Then
                                    Call K_USER.Update_Kuser(ix)
                                    Kuser(ix).audit = True
                                    Kuser(ix).activated = True
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If

                ' When this K_USER switch is set, the lock from the checks above is lifted. The
                ' vessel check below can still lock the file again.
                If K_USER.BelnonorAG Then Kglobal.locked = False

                ' An unlocked file whose vessel differs from the configured vessel becomes locked
                ' whenever K_COMM is not simulated.
                If Not Kglobal.locked And Kequipm.Vessel <> K_USER.Vessel Then
                    If K_COMM.commState <> K_COMM.simulated Then
                        Kglobal.locked = True
                    End If
                End If
                ' file_modi is cleared because the globals now match the file on disk.
                K7_File_Read = True
                K_GBL.file_modi = False
            End If
        End If
    End Function
    '---------------------------------------------------------------------------------------------
    Public Function K7_File_Write(ByVal myPathFile As String) As Boolean
        ' Writes every section of the globals to myPathFile, in the same order that K7_File_Read
        ' reads them, and then extends the file to its full length.
        Dim pos As Long
        Dim ix As Integer

        'just do not write, if keyfile
        If myUser.power = power.pViewer Then Return (True)

        Err.Clear()
        K7_File_Write = False

        Try
            If K7_File_Open(myPathFile, True) Then
                Record_Kproduct(True)
                Record_Kglobal(True)

                For ix = 0 To 9
                    Record_Kuser(ix, True)
                Next
                ' Only this loop stops early on FailNo. The other loops rely on each Record_*
                ' routine returning at once after a failure.
                For ix = 1 To cSpare
                    If K_GBL.FailNo <> 0 Then Exit For
                    Record_Kinfo(ix, True)
                Next
                For ix = 0 To 9
                    Record_Kproc(ix, True)
                Next

                Record_Kprhead(True)
                Record_Kequipm(True)

                ' Audit slots 1..200 are written whatever their content, and Record_Audit writes
                ' nothing at all when with_audit is off.
                For ix = 1 To 200
                    Record_Audit(ix, True)
                Next

                ' pos tracks the end of the last test slot, 64000 + TestCnt*2560. For example,
                ' TestCnt 3 gives 64000 + 7680 = 71680.
                pos = 250 * 256  'Skip Keyfile and Audit
                If Kglobal.TestCnt > 0 Then
                    For ix = 1 To Kglobal.TestCnt
                        Record_Ktests(ix, True)
                        pos += 10 * 256
                    Next
                End If

                'fill to last byte
                If K_GBL.FailNo = 0 Then
                    ' Writing one byte at pos - 1 extends the file to at least pos bytes, so even
                    ' with no tests it reaches the 64000-byte minimum that the reader requires.
                    ' Nothing truncates the stream, so a file that was already longer keeps its
                    ' extra bytes.
                    Ifs.Position = pos - 1
                    Iw.Write(True)
                End If

                K7_File_Close()
                If K_GBL.FailNo = 0 Then
                    K7_File_Write = True
                    K_GBL.file_modi = False
                End If
            End If
        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "K7_File_Write")
        End Try
    End Function
    '---------------------------------------------------------------------------------------------
    Public Sub KeyFile_New(ByVal filename As String)
        ' Resets every global for a new, empty product called filename. Kglobal and Kequipm come
        ' from the K_USER settings, Kinfo gets only the name, plant and site, the procedures come
        ' from the user's procedure file or the defaults, the users come from allUser, and a fresh
        ' audit trail is started. Finally KeyFile.dat is deleted, so the next write builds it from
        ' scratch.
        Dim ix As Short
        Dim bFound As Boolean = False

        K_GBL.ti = 0
        Kglobal.FileVersion = 7000
        Kglobal.is_upgrade = False
        Kglobal.init_date = Now
        Kglobal.saved_as = False
        Kglobal.modified = False
        Kglobal.locked = False
        Kglobal.with_audit = True
        ' This value of 1 is overwritten by Audit_New below, which sets last_audit to 6.
        Kglobal.last_audit = 1
        Kglobal.coCode = K_USER.usrCoCode
        Kglobal.TestCnt = 0

        Kequipm.Sensor = K_USER.Sensor
        Kequipm.Vessel = K_USER.Vessel
        Kequipm.InterfaceNo = CShort(K_USER.InterfaceNo)
        Kequipm.COM_Mode = CShort(K_USER.COM_Mode)
        Kequipm.Vessel_serial = K_USER.Vessel_serial
        Kequipm.Vessel_unit = K_USER.Vessel_unit
        Kequipm.Vessel_date = Now
        Kequipm.Ctrlsys_serial = K_USER.Ctrlsys_serial
        Kequipm.Ctrlsys_unit = K_USER.Ctrlsys_unit
        Kequipm.Ctrlsys_date = Now
        Kequipm.nozzle = K_USER.nozzle
        Kequipm.origin = K_USER.origin
        Kequipm.ctrlsys = K_USER.ctrlsys
        Kequipm.igniters = K_USER.igniters

        Kproduct = "new"
        Kinfo(1) = filename
        Kinfo(2) = ""  'Old File Name (possibly a comment)
        Kinfo(3) = K_USER.Plant
        Kinfo(4) = K_USER.sSite
        Kinfo(5) = ""  'Customer name and details
        Kinfo(6) = ""  'Reason for this test request
        Kinfo(7) = ""  'origin of the tested product
        Kinfo(8) = ""  'Preparation method of the tested product
        Kinfo(9) = ""  'median size


        For ix = 0 To 7 ' Create empty comment array
            Kinfo(cComment + ix) = ""
        Next

        ' ProcFile_Read loads the defaults first, so an empty or missing procedure file still
        ' leaves usable definitions in ProcHeader and ProcDef.
        If K_USER.ProcFile <> "" Then
            ProcFile_Read(K_USER.ProcPath & K_USER.ProcFile)
        Else
            ProcFile_Read("")
        End If

        ' The block matching K_USER.Vessel is copied into Kproc and Kprhead. Fields that the copy
        ' does not cover keep their values.
        Copy_ProcDef_to_Kproc(K_USER.Vessel)

        ' The counters start over for each slot. Proc_act becomes the first slot whose show_Kmax
        ' is set; if no slot has it set, Proc_act keeps its previous value.
        For ix = 0 To 9
            Kproc(ix).TestCnt = 0
            Kproc(ix).TestAct = 0
            Kproc(ix).SerieAct = 1

            If Kproc(ix).show_Kmax And Not bFound Then
                Kglobal.Proc_act = ix
                bFound = True
            End If
        Next

        For ix = 1 To 100
            Ktests(ix).valid = False
            Ktests(ix).with_curve = False
        Next

        For ix = 0 To 9
            Kuser(ix).audit = K_USER.allUser(ix).audit
            Kuser(ix).activated = K_USER.allUser(ix).activated
            Kuser(ix).automatic = K_USER.allUser(ix).automatic
            Kuser(ix).status = K_USER.allUser(ix).status
            Kuser(ix).power = K_USER.allUser(ix).power
            Kuser(ix).password = K_USER.allUser(ix).password
            Kuser(ix).username = K_USER.allUser(ix).username
            Kuser(ix).signature = K_USER.allUser(ix).signature
            ' myUser_index becomes the last slot whose name contains the current user's name as a
            ' substring, not an exact match. When several slots match, the highest index wins.
            If Kuser(ix).username <> "" AndAlso Kuser(ix).username.Contains(K_USER.myUser.username) Then
                K_USER.myUser_index = CByte(ix)
            End If
        Next

        ' Audit_New rebuilds entries 1..6 and clears entries 7..1000 before Refresh_Audit is
        ' called with the new trail.
        Audit_New()
        Call K_AUDIT.Refresh_Audit(True)

        ' Deleting the old keyfile means the next K7_File_Write creates it anew, instead of
        ' writing over an old file whose extra bytes would remain.
        If IO.File.Exists(K_GBL.myPath & "KeyFile.dat") Then IO.File.Delete(K_GBL.myPath & "KeyFile.dat")
        ' FailNo is cleared so that the writes that follow are not blocked by an error left from
        ' earlier.
        K_GBL.FailNo = 0
    End Sub
    ''' <summary>
    ''' Starts a new audit trail with with_audit switched on. Entries 1..6 are preset with fixed
    ''' type, code and disp values and the current time and user. Entries 7..1000 are marked
    ''' invalid, with disp 255 and zeroed values.
    ''' </summary>
    Public Sub Audit_New()
        Dim ix As Integer

        'Relevant Parameter
        With Kglobal
            .with_audit = True
            .last_audit = 6
        End With

        'Initialize Audit
        For ix = 1 To 6
            ' init first audit record
            Audit(ix).valid = True
            Audit(ix).date_time = Now
            Audit(ix).ranking = 0
            Audit(ix).value_1 = 0
            Audit(ix).value_2 = 0
            Audit(ix).user_index = K_USER.myUser_index
        Next
        ' Every new file carries these fixed disp, audit_type and audit_code combinations. Type
        ' 130 in entry 1 is the kind of entry that K7_File_Read and Product_Save_Dialog scan for
        ' to reactivate users.
        Audit(1).disp = 52
        Audit(1).audit_type = 130
        Audit(1).audit_code = 500
        Audit(2).disp = 58
        Audit(2).audit_type = 110
        Audit(2).audit_code = 1010
        Audit(3).disp = 59
        Audit(3).audit_type = 110
        Audit(3).audit_code = 1020
        Audit(4).disp = 61
        Audit(4).audit_type = 110
        Audit(4).audit_code = 1040
        Audit(5).disp = 62
        Audit(5).audit_type = 110
        Audit(5).audit_code = 1050
        Audit(6).disp = 63
        Audit(6).audit_type = 110
        Audit(6).audit_code = 1060

        'all other audit records free
        For ix = 7 To 1000
            With Audit(ix)
                .valid = False
                .date_time = Now()
                .ranking = 0
                .user_index = 0
                .disp = 255
                .value_1 = 0
                .value_2 = 0
                .audit_type = 0
                .audit_code = 0
            End With
        Next
    End Sub
    ''' <summary>
    ''' Appends one audit entry after last_audit, attributes it to the current user's slot, and
    ''' optionally writes it to disk at once. Entries stop at 200. Index 200 is replaced by a fixed
    ''' end entry (atySystem/acoAuditEnd), and later calls return without recording anything or
    ''' changing last_audit.
    ''' </summary>
    Public Sub Write_AuditEvent(ByVal auType As Integer, ByVal auCode As Integer, ByVal auDisp As Integer, _
         ByVal auValue_1 As Integer, ByVal auValue_2 As Integer, ByVal write_to_file As Boolean)
        'transfers an event from "Key" file-function into KeyFile.Dat and KeyFile.Key file
        Dim UserFound As Boolean
        Dim ix As Integer
        Dim newindex As Integer
        On Error Resume Next

        ' Increase audit-counter

        newindex = Kglobal.last_audit + 1
        If newindex > 200 Then Exit Sub

        Kglobal.last_audit = newindex
        Kglobal.with_audit = True
        UserFound = False

        ' The current user's slot is looked up by name and password, ignoring case, and Nothing
        ' strings are set to empty on the way.
        For ix = 1 To 9
            With Kuser(ix)
                If .username Is Nothing Then .username = ""
                If .password Is Nothing Then .password = ""
                If .username <> "" And .password <> "" Then
                    If .username.ToUpperInvariant = K_USER.myUser.username.ToUpperInvariant And .password.ToUpperInvariant = K_USER.myUser.password.ToUpperInvariant Then
                        Kuser(ix).audit = True
                        Kuser(ix).activated = True
                        K_USER.myUser_index = ix
                        UserFound = True
                        Exit For
                    End If
                End If
            End With
        Next


        ' User not found? --> try activate a new user
        If Not UserFound Then
            ' If no slot matches, the first inactive slot is filled through Update_Kuser, whose
            ' result decides UserFound. The slot is marked audited and active either way.
            For ix = 1 To 9
                If Not Kuser(ix).activated Then
                    UserFound = K_USER.Update_Kuser(ix)
                    Kuser(ix).audit = True
                    Kuser(ix).activated = True
                    K_USER.myUser_index = ix
                    Exit For
                End If
            Next
        End If

        ' No user found? --> use next User_Key_file
        If Not UserFound Then
            ' If the user is still not found, the first slot without audit is filled. If no slot
            ' is free, myUser_index keeps its previous value.
            For ix = 1 To 9
                If Not Kuser(ix).audit Then
                    Call K_USER.Update_Kuser(ix)
                    Kuser(ix).audit = True
                    Kuser(ix).activated = True
                    K_USER.myUser_index = ix
                    Exit For
                End If
            Next
        End If

        ' ranking is always 1 for entries made here, while the entries from Audit_New use 0.
        Audit(newindex).date_time = Now
        Audit(newindex).ranking = 1
        Audit(newindex).user_index = K_USER.myUser_index
        If newindex = 200 Then
            ' Audit-File at its end with critical event LIMIT
            Audit(newindex).disp = 255
            Audit(newindex).value_1 = 0
            Audit(newindex).value_2 = 0
            Audit(newindex).audit_type = atySystem
            Audit(newindex).audit_code = acoAuditEnd
        Else
            Audit(newindex).disp = auDisp
            Audit(newindex).value_1 = auValue_1
            Audit(newindex).value_2 = auValue_2
            Audit(newindex).audit_type = auType
            Audit(newindex).audit_code = auCode
        End If

        If write_to_file Then
            ' Writes Kglobal (for the new last_audit), all users and only this entry, then copies
            ' the keyfile to the product file.
            Call KeyFile_Update(True, True, False, False, False, False, newindex, 0, True)
        End If
    End Sub
    ''' <summary>
    ''' Copies the product texts from the main form into Kproduct and Kinfo, trimming each, and
    ''' returns True if anything changed. Upgraded files are left untouched and report False. The
    ''' comment box goes through Comment_to_Kinfo, so it is not trimmed and is split into
    ''' 126-character chunks.
    ''' </summary>
    Public Function Check_Info() As Boolean
        Dim Modified As Boolean = False

        Check_Info = False


        If Kglobal.is_upgrade Then Exit Function
        With K_MAIN

            ' Kproduct is compared after trimming both sides, but the Kinfo fields only after
            ' trimming the form text. A stored value with extra spaces therefore counts as changed
            ' and is replaced by the trimmed text.
            If Kproduct.Trim <> .ProdText_0.Text.Trim Then
                Kproduct = .ProdText_0.Text.Trim
                Modified = True
            End If
            If Kinfo(cPlant) <> .txtPlant.Text.Trim Then
                Kinfo(cPlant) = .txtPlant.Text.Trim
                Modified = True
            End If
            If Kinfo(cSite) <> .txtSite.Text.Trim Then
                Kinfo(cSite) = .txtSite.Text.Trim
                Modified = True
            End If
            If Kinfo(cCustomer) <> .ProdText_1.Text.Trim Then
                Kinfo(cCustomer) = .ProdText_1.Text.Trim
                Modified = True
            End If
            If Kinfo(cReason) <> .ProdText_2.Text.Trim Then
                Kinfo(cReason) = .ProdText_2.Text.Trim
                Modified = True
            End If
            If Kinfo(cOrigin) <> .ProdText_3.Text.Trim Then
                Kinfo(cOrigin) = .ProdText_3.Text.Trim
                Modified = True
            End If
            If Kinfo(cPreparation) <> .ProdText_4.Text.Trim Then
                Kinfo(cPreparation) = .ProdText_4.Text.Trim
                Modified = True
            End If
            If Kinfo(cMedian) <> .ProdText_5.Text.Trim Then ' NEW Median-size
                Kinfo(cMedian) = .ProdText_5.Text.Trim
                Modified = True
            End If
            If Comment_to_Kinfo(.ProdText_comment.Text) Then
                Modified = True
            End If
        End With

        Return (Modified)
    End Function
    '---------------------------------------------------------------------------------------------
    Public Function Create_filename(ByVal myVessel As Short, ByVal myDate As Date) As String
        ' tries to create a unique filename!
        On Error Resume Next
        ' Builds the name from the identity, an underscore, the date as yyMMdd, one letter and the
        ' vessel's extension. It starts at the letter A and moves to the next character while a
        ' file of that name exists in K_USER.DefPath. For example, if the A name exists but the B
        ' name does not, B is used.
        Dim new_suffix As String
        Dim new_name As String
        Dim new_char As Integer
        Dim myDatum As String
        Dim myDot As String
        ' Any vessel other than V1m3 gets the .K20 extension.
        If myVessel = V1m3 Then
            myDot = ".1m3"
        Else
            myDot = ".K20"
        End If
        myDatum = Format(myDate, "yyMMdd")

        new_char = Asc("A"c)

        Do
            new_name = Create_identity(K_USER.sIdty) & "_" & myDatum & Chr(new_char) & myDot

            If IO.File.Exists(K_USER.DefPath & new_name) Then
                new_char = new_char + 1
            Else
                Create_filename = new_name
                Exit Function
            End If
        Loop
    End Function
    '---------------------------------------------------------------------------------------------
    Public Function Create_identity(ByVal txt As String) As String
        ' Turns txt, or the current user's name when txt is empty, into an identity for file
        ' names. Digits, ASCII letters and characters that order after 'À' are kept, everything
        ' else becomes '_', and a leading digit gets a 'K' prefix. For example, '12 ab-c' becomes
        ' 'K12_ab_c'.
        Dim ix As Integer
        Dim newtxt As String = ""
        Dim OneChar As String
        On Error Resume Next

        If txt.Length = 0 Then txt = K_USER.myUser.username

        For ix = 1 To txt.Length
            OneChar = Mid(txt, ix, 1)
            Select Case OneChar
                Case "0" To "9"
                Case "A" To "Z"
                Case "a" To "z"
                Case Is > "À"
                Case Else : OneChar = "_"
            End Select
            newtxt = newtxt & OneChar
        Next

        If Char.IsNumber(newtxt, 0) Then
            newtxt = "K" & newtxt
        End If

        ' The result is written back to K_USER.sIdty, and the user settings are flagged as
        ' modified only when the value changed.
        If K_USER.sIdty <> newtxt Then
            K_USER.sIdty = newtxt
            K_USER.USER_modified = True
        End If
        Return newtxt
    End Function
    '---------------------------------------------------------------------------------------------
    Public Function ProcFile_Open_Dialog() As Boolean
        'WARNING: USER-ProcFile-Should be NOT set!
        Dim caller_File As String = K_USER.ProcFile
        ' Lets the user pick a procedure file. After the name check, the file is loaded into
        ' ProcHeader and ProcDef and, only if that succeeds, remembered as K_USER.ProcPath and
        ' ProcFile. Kproc is not changed here.
        Dim caller_Path As String = K_USER.ProcPath
        Dim prj As String = ""

        ProcFile_Open_Dialog = False
        Try
            With K_MAIN.OpenFileDialog
                .Title = "Open a procedure-file"
                .Filter = "PROC_ - file  (PROC_*.dat)|PROC_*.dat"
                .InitialDirectory = caller_Path
                .FileName = caller_File
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then 'New Prjfile
                    prj = .FileName
                    caller_File = IO.Path.GetFileName(prj)
                    caller_Path = Replace(IO.Path.GetFullPath(prj), caller_File, "")
                    If ProcFile_Check_Name(caller_File) Then
                        ' ProcFile_Read loads the defaults first, so a failed read leaves the
                        ' default definitions loaded rather than those of the previous file.
                        If ProcFile_Read(prj) Then
                            ProcFile_Open_Dialog = True
                            K_USER.ProcPath = caller_Path
                            K_USER.ProcFile = caller_File
                            K_USER.USER_modified = True
                        Else
                            MsgBox("cannot read: " & vbCrLf & prj, MsgBoxStyle.Information, Nothing)
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Function
    '---------------------------------------------------------------------------------------------
    Public Function ProcFile_Save_Dialog(ByVal newProcFile As String) As Boolean
        'something like a Save As ... dialog 
        Dim caller_File As String = newProcFile
        ' Save As for procedures. newPHeader gets the chosen name, the time and the current user,
        ' newDef is copied into the block of K_USER.Vessel, and both blocks are written. The other
        ' vessel's block is written with whatever it held.
        Dim caller_Path As String = K_USER.ProcPath
        Dim prj As String

        ProcFile_Save_Dialog = False
        Try
            With K_MAIN.SaveFileDialog
                .DefaultExt = "dat"
                .Title = "Save a procedure-file"
                .Filter = "PROC_ - file  (PROC_*.dat)|PROC_*.dat"
                .InitialDirectory = caller_Path
                .FileName = caller_File
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    prj = .FileName
                    caller_File = IO.Path.GetFileName(prj)
                    caller_Path = Replace(IO.Path.GetFullPath(prj), caller_File, "")
                    If ProcFile_Check_Name(caller_File) Then
                        ' Names of up to 126 characters are accepted, the limit that Write_String
                        ' keeps unchanged for the header's file name.
                        If caller_File.Length <= 126 Then
                            newPHeader.filename = caller_File
                            newPHeader.modi_date = Now
                            newPHeader.password = K_USER.myUser.password
                            newPHeader.username = K_USER.myUser.username
                            newPHeader.signature = K_USER.myUser.signature
                            Copy_newDef_to_ProcDef(K_USER.Vessel)
                            If ProcFile_Write(prj) Then
                                ProcFile_Save_Dialog = True
                                K_USER.ProcFile = caller_File
                                K_USER.ProcPath = caller_Path
                                K_USER.USER_modified = True
                            End If
                        Else
                            MsgBox("Length of filename is limited to 126 characters ! ", MsgBoxStyle.Information, Nothing)
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Function
    '---------------------------------------------------------------------------------------------
    Public Function ProcFile_Check_Name(ByVal myFile As String) As Boolean
        ' Requires at least 9 characters (the length of 'PROC_.dat') and 'PROC_' anywhere in the
        ' name, ignoring case, so 'myproc_1.dat' passes. Otherwise it shows a message and returns
        ' False.
        ProcFile_Check_Name = False
        If myFile.Length >= "PROC_.dat".Length Then
            ProcFile_Check_Name = myFile.ToUpperInvariant.Contains("PROC_")
        End If
        If Not ProcFile_Check_Name Then MsgBox("Filename must start with  'PROC_'   ", MsgBoxStyle.Information, Nothing)
    End Function
    '---------------------------------------------------------------------------------------------
    Public Function ProcFile_Read(ByVal myPathFile As String) As Boolean
        ' Always starts from ProcFile_Default and then overlays both vessel blocks from the file
        ' in the order header 0, slots 0..9, header 1, slots 0..9. A failure reported through
        ' FailNo restores the defaults, so a half-read file does not stay in ProcHeader and
        ' ProcDef.
        Dim jx As Integer
        ProcFile_Default()
        ProcFile_Read = False
        Try
            ' An empty path returns False with the defaults in place. KeyFile_New relies on this
            ' when no procedure file is configured.
            If myPathFile = "" Then
                Exit Function
            ElseIf IO.File.Exists(myPathFile) Then
                If Ir IsNot Nothing Then Ir.Close()
                If Iw IsNot Nothing Then Iw.Close()
                If Ifs IsNot Nothing Then Ifs.Close()
                Ifs = New IO.FileStream(myPathFile, IO.FileMode.Open, IO.FileAccess.Read)
                Ir = New IO.BinaryReader(Ifs)

                ' FailNo is reset here because this routine does not go through K7_File_Open.
                K_GBL.FailNo = 0

                Record_ProcHeader(0, False)
                For jx = 0 To 9
                    Record_ProcDef(0, jx, False)
                Next

                Record_ProcHeader(1, False)
                For jx = 0 To 9
                    Record_ProcDef(1, jx, False)
                Next

                If K_GBL.FailNo = 0 Then
                    ProcFile_Read = True
                Else
                    ProcFile_Default()
                End If
            Else
                ' A configured procedure file that no longer exists is removed from the user
                ' settings.
                K_USER.ProcFile = ""
                K_USER.USER_modified = True
            End If
        Catch ex As Exception
            MsgBox("ProcFile_Read" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation)
        Finally
            If Ir IsNot Nothing Then Ir.Close()
            If Ifs IsNot Nothing Then Ifs.Close()
        End Try
    End Function
    '---------------------------------------------------------------------------------------------
    Public Function ProcFile_Write(ByVal myPathFile As String) As Boolean
        ' Writes both blocks in the same order as ProcFile_Read and extends the file to 22*512 =
        ' 11264 bytes.
        Dim jx As Integer

        ProcFile_Write = False
        Try
            If Ir IsNot Nothing Then Ir.Close()
            If Iw IsNot Nothing Then Iw.Close()
            If Ifs IsNot Nothing Then Ifs.Close()
            Ifs = New IO.FileStream(myPathFile, IO.FileMode.OpenOrCreate)
            Iw = New IO.BinaryWriter(Ifs)

            K_GBL.FailNo = 0

            Record_ProcHeader(0, True)
            For jx = 0 To 9
                Record_ProcDef(0, jx, True)
            Next

            Record_ProcHeader(1, True)
            For jx = 0 To 9
                Record_ProcDef(1, jx, True)
            Next

            ' Fill all with zeros
            Ifs.Position = 22 * 512 - 1
            ' One byte at offset 11263 sets the length. For a new file the bytes in between are
            ' zero, and an existing file keeps its old bytes where nothing was written.
            Iw.Write(True)

            ProcFile_Write = (K_GBL.FailNo = 0)
        Catch ex As Exception
            MsgBox("ProcFile_Write" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation)
        Finally
            If Iw IsNot Nothing Then Iw.Close()
            If Ifs IsNot Nothing Then Ifs.Close()
        End Try
    End Function
    '---------------------------------------------------------------------------------------------
    Sub Record_ProcHeader(ByVal vx As Integer, ByVal write As Boolean)

        ' Header vx sits at 11*512*vx, so block 0 starts at byte 0 and block 1 at 5632. Each block
        ' is one 512-byte header followed by ten 512-byte definitions.
        Dim myPos As Integer

        If vx < 0 Or vx > 1 Then Exit Sub
        If K_GBL.FailNo <> 0 Then Exit Sub

        Try
            myPos = 11 * 512 * vx
            Ifs.Position = myPos
            With ProcHeader(vx)
                If write Then
                    Iw.Write(.FileVersion)
                    Iw.Write(CShort(.is_upgrade))
                    Iw.Write(CShort(.modified))
                    Iw.Write(.modi_date.ToOADate)
                    Write_String(myPos + 96, 14, .password)
                    Write_String(myPos + 128, 30, .username)
                    Write_String(myPos + 192, 30, .signature)
                    Write_String(myPos + 256, 126, .filename)
                Else
                    .FileVersion = Ir.ReadInt16()
                    .is_upgrade = CBool(Ir.ReadInt16())
                    .modified = CBool(Ir.ReadInt16())
                    .modi_date = DateTime.FromOADate(Ir.ReadDouble())
                    .password = Read_String(myPos + 96)
                    .username = Read_String(myPos + 128)
                    .signature = Read_String(myPos + 192)
                    .filename = Read_String(myPos + 256)
                End If
            End With
        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Record_ProcHeader")
        End Try
    End Sub
    Sub Record_ProcDef(ByVal vx As Integer, ByVal px As Integer, ByVal write As Boolean)
        ' Definition px of block vx is at 512 + 11*512*vx + px*512. For example, vx 1 and px 2
        ' give 512 + 5632 + 1024 = 7168. The layout matches Record_Kproc, except that the +78
        ' block with values, tolerances and error counters is not stored.
        Dim myPos As Integer


        If K_GBL.FailNo <> 0 Then Exit Sub
        If vx < 0 Or vx > 1 Then Exit Sub
        If px < 0 Or px > 9 Then Exit Sub

        Try
            myPos = 512 + 11 * 512 * vx + px * 512
            Ifs.Position = myPos
            With ProcDef(vx, px)
                If write Then
                    Iw.Write(.Ptype)
                    Iw.Write(.TestCnt)
                    Iw.Write(.TestAct)
                    Iw.Write(.SerieAct)
                    Iw.Write(.IgnSource)
                    Iw.Write(.ConcType)
                    Iw.Write(.XParType)
                    Iw.Write(.cFilter)
                    Iw.Write(.tvSet)
                    Iw.Write(.IE)
                    Iw.Write(.Pm_NI)
                    Iw.Write(.Pex_NI)
                    Iw.Write(.Conc)
                    Iw.Write(.XPar)
                    Iw.Write(.XParMax)
                    Iw.Write(.Pu)
                    Iw.Write(.Tu)

                    Iw.Write(CShort(.modified))
                    Iw.Write(CShort(.show_Pmax))
                    Iw.Write(CShort(.show_dPdt))
                    Iw.Write(CShort(.show_Kmax))
                    Iw.Write(CShort(.show_LEL))
                    Iw.Write(CShort(.show_LOC))
                    Iw.Write(CShort(.show_t1min))

                    ' The jump from +66 straight to +150 leaves out the area that Record_Kproc
                    ' uses for Pmax..t1min and their tolerances. Those fields are neither written
                    ' nor read here.
                    Ifs.Position = myPos + 150
                    Iw.Write(.Interpolation)
                    Iw.Write(.Pic1_X)
                    Iw.Write(.Pic1_Y)
                    Iw.Write(.Pic2_X)
                    Iw.Write(.Pic2_Y)
                    Iw.Write(.SCol)
                    Iw.Write(.MCol)
                    Iw.Write(.XCol)
                    Write_String(myPos + 192, 64, .Name)
                    Write_String(myPos + 324, cComment, .XParName)
                    Write_String(myPos + 348, cComment, .XParUnit)
                    Write_String(myPos + 372, 30, .Inertgas)
                Else
                    .Ptype = Ir.ReadInt16()
                    .TestCnt = Ir.ReadInt16()
                    .TestAct = Ir.ReadInt16()
                    .SerieAct = Ir.ReadInt16()
                    .IgnSource = Ir.ReadInt16()
                    .ConcType = Ir.ReadInt16()
                    .XParType = Ir.ReadInt16()
                    .cFilter = Ir.ReadInt16()
                    .tvSet = Ir.ReadSingle()
                    .IE = Ir.ReadSingle()
                    .Pm_NI = Ir.ReadSingle()
                    .Pex_NI = Ir.ReadSingle()
                    .Conc = Ir.ReadSingle()
                    .XPar = Ir.ReadSingle()
                    .XParMax = Ir.ReadSingle()
                    .Pu = Ir.ReadSingle()
                    .Tu = Ir.ReadSingle()

                    .modified = CBool(Ir.ReadInt16())
                    .show_Pmax = CBool(Ir.ReadInt16())
                    .show_dPdt = CBool(Ir.ReadInt16())
                    .show_Kmax = CBool(Ir.ReadInt16())
                    .show_LEL = CBool(Ir.ReadInt16())
                    .show_LOC = CBool(Ir.ReadInt16())
                    .show_t1min = CBool(Ir.ReadInt16())

                    Ifs.Position = myPos + 150
                    .Interpolation = Ir.ReadInt16()
                    .Pic1_X = Ir.ReadInt16()
                    .Pic1_Y = Ir.ReadInt16()
                    .Pic2_X = Ir.ReadInt16()
                    .Pic2_Y = Ir.ReadInt16()
                    .SCol = Ir.ReadInt32()
                    .MCol = Ir.ReadInt32()
                    .XCol = Ir.ReadInt32()
                    .Name = Read_String(myPos + 192)
                    .XParName = Read_String(myPos + 324)
                    .XParUnit = Read_String(myPos + 348)
                    .Inertgas = Read_String(myPos + 372)
                End If
            End With


        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Record_ProcDef")
        End Try
    End Sub
    '---------------------------------------------------------------------------------------------
    Public Sub Copy_ProcDef_to_newDef(ByVal vessel As Integer)
        ' Loads block vessel of the procedure file into the edit buffer, field by field. XPar, the
        ' counters and the result fields are not copied, so newDef keeps its previous values in
        ' them.
        Dim ix As Integer
        newPHeader.FileVersion = ProcHeader(vessel).FileVersion
        newPHeader.is_upgrade = ProcHeader(vessel).is_upgrade
        newPHeader.modified = ProcHeader(vessel).modified
        newPHeader.modi_date = ProcHeader(vessel).modi_date
        newPHeader.filename = ProcHeader(vessel).filename
        newPHeader.password = ProcHeader(vessel).password
        newPHeader.username = ProcHeader(vessel).username
        newPHeader.signature = ProcHeader(vessel).signature

        For ix = 0 To 9
            newDef(ix).Ptype = ProcDef(vessel, ix).Ptype
            newDef(ix).Name = ProcDef(vessel, ix).Name
            newDef(ix).tvSet = ProcDef(vessel, ix).tvSet
            newDef(ix).IE = ProcDef(vessel, ix).IE
            newDef(ix).IgnSource = ProcDef(vessel, ix).IgnSource
            newDef(ix).Pex_NI = ProcDef(vessel, ix).Pex_NI
            newDef(ix).Pm_NI = ProcDef(vessel, ix).Pm_NI
            newDef(ix).Conc = ProcDef(vessel, ix).Conc
            newDef(ix).ConcType = ProcDef(vessel, ix).ConcType
            newDef(ix).Inertgas = ProcDef(vessel, ix).Inertgas
            newDef(ix).XParName = ProcDef(vessel, ix).XParName
            newDef(ix).XParUnit = ProcDef(vessel, ix).XParUnit
            newDef(ix).XParMax = ProcDef(vessel, ix).XParMax
            newDef(ix).XParType = ProcDef(vessel, ix).XParType
            newDef(ix).Pic1_X = ProcDef(vessel, ix).Pic1_X
            newDef(ix).Pic1_Y = ProcDef(vessel, ix).Pic1_Y
            newDef(ix).Pic2_X = ProcDef(vessel, ix).Pic2_X
            newDef(ix).Pic2_Y = ProcDef(vessel, ix).Pic2_Y
            newDef(ix).SCol = ProcDef(vessel, ix).SCol
            newDef(ix).MCol = ProcDef(vessel, ix).MCol
            newDef(ix).XCol = ProcDef(vessel, ix).XCol
            newDef(ix).Interpolation = ProcDef(vessel, ix).Interpolation
            newDef(ix).show_t1min = ProcDef(vessel, ix).show_t1min
            newDef(ix).show_Pmax = ProcDef(vessel, ix).show_Pmax
            newDef(ix).show_dPdt = ProcDef(vessel, ix).show_dPdt
            newDef(ix).show_Kmax = ProcDef(vessel, ix).show_Kmax
            newDef(ix).show_LEL = ProcDef(vessel, ix).show_LEL
            newDef(ix).show_LOC = ProcDef(vessel, ix).show_LOC
        Next
    End Sub
    Public Sub Copy_Kproc_to_newDef()
        ' Loads the procedures of the open product (Kprhead and Kproc) into the edit buffer, using
        ' the same field list as Copy_ProcDef_to_newDef, so XPar is not copied here either.
        Dim ix As Integer
        newPHeader.FileVersion = Kprhead.FileVersion
        newPHeader.is_upgrade = Kprhead.is_upgrade
        newPHeader.modified = Kprhead.modified
        newPHeader.modi_date = Kprhead.modi_date
        newPHeader.filename = Kprhead.filename
        newPHeader.password = Kprhead.password
        newPHeader.username = Kprhead.username
        newPHeader.signature = Kprhead.signature

        For ix = 0 To 9
            newDef(ix).Ptype = Kproc(ix).Ptype
            newDef(ix).Name = Kproc(ix).Name
            newDef(ix).tvSet = Kproc(ix).tvSet
            newDef(ix).IE = Kproc(ix).IE
            newDef(ix).IgnSource = Kproc(ix).IgnSource
            newDef(ix).Pex_NI = Kproc(ix).Pex_NI
            newDef(ix).Pm_NI = Kproc(ix).Pm_NI
            newDef(ix).Conc = Kproc(ix).Conc
            newDef(ix).ConcType = Kproc(ix).ConcType
            newDef(ix).Inertgas = Kproc(ix).Inertgas
            newDef(ix).XParName = Kproc(ix).XParName
            newDef(ix).XParUnit = Kproc(ix).XParUnit
            newDef(ix).XParMax = Kproc(ix).XParMax
            newDef(ix).XParType = Kproc(ix).XParType
            newDef(ix).Pic1_X = Kproc(ix).Pic1_X
            newDef(ix).Pic1_Y = Kproc(ix).Pic1_Y
            newDef(ix).Pic2_X = Kproc(ix).Pic2_X
            newDef(ix).Pic2_Y = Kproc(ix).Pic2_Y
            newDef(ix).SCol = Kproc(ix).SCol
            newDef(ix).MCol = Kproc(ix).MCol
            newDef(ix).XCol = Kproc(ix).XCol
            newDef(ix).Interpolation = Kproc(ix).Interpolation
            newDef(ix).show_t1min = Kproc(ix).show_t1min
            newDef(ix).show_Pmax = Kproc(ix).show_Pmax
            newDef(ix).show_dPdt = Kproc(ix).show_dPdt
            newDef(ix).show_Kmax = Kproc(ix).show_Kmax
            newDef(ix).show_LEL = Kproc(ix).show_LEL
            newDef(ix).show_LOC = Kproc(ix).show_LOC
        Next
    End Sub
    Public Sub Copy_newDef_to_Kproc()
        ' Applies the edit buffer to the open product, with XPar copied in this direction. Test
        ' counters, results, tolerances and error counters in Kproc stay as they were.
        Dim ix As Integer
        Kprhead.FileVersion = newPHeader.FileVersion
        Kprhead.is_upgrade = newPHeader.is_upgrade
        Kprhead.modified = newPHeader.modified
        Kprhead.modi_date = newPHeader.modi_date
        Kprhead.filename = newPHeader.filename
        Kprhead.password = newPHeader.password
        Kprhead.username = newPHeader.username
        Kprhead.signature = newPHeader.signature

        For ix = 0 To 9
            Kproc(ix).Ptype = newDef(ix).Ptype
            Kproc(ix).Name = newDef(ix).Name
            Kproc(ix).tvSet = newDef(ix).tvSet
            Kproc(ix).IE = newDef(ix).IE
            Kproc(ix).IgnSource = newDef(ix).IgnSource
            Kproc(ix).Pex_NI = newDef(ix).Pex_NI
            Kproc(ix).Pm_NI = newDef(ix).Pm_NI
            Kproc(ix).Conc = newDef(ix).Conc
            Kproc(ix).ConcType = newDef(ix).ConcType
            Kproc(ix).Inertgas = newDef(ix).Inertgas
            Kproc(ix).XParName = newDef(ix).XParName
            Kproc(ix).XParUnit = newDef(ix).XParUnit
            Kproc(ix).XPar = newDef(ix).XPar
            Kproc(ix).XParMax = newDef(ix).XParMax
            Kproc(ix).XParType = newDef(ix).XParType
            Kproc(ix).Interpolation = newDef(ix).Interpolation
            Kproc(ix).Pic1_X = newDef(ix).Pic1_X
            Kproc(ix).Pic1_Y = newDef(ix).Pic1_Y
            Kproc(ix).Pic2_X = newDef(ix).Pic2_X
            Kproc(ix).Pic2_Y = newDef(ix).Pic2_Y
            Kproc(ix).SCol = newDef(ix).SCol
            Kproc(ix).MCol = newDef(ix).MCol
            Kproc(ix).XCol = newDef(ix).XCol
            Kproc(ix).show_Pmax = newDef(ix).show_Pmax
            Kproc(ix).show_dPdt = newDef(ix).show_dPdt
            Kproc(ix).show_Kmax = newDef(ix).show_Kmax
            Kproc(ix).show_LEL = newDef(ix).show_LEL
            Kproc(ix).show_LOC = newDef(ix).show_LOC
            Kproc(ix).show_t1min = newDef(ix).show_t1min
        Next
    End Sub
    Public Sub Copy_newDef_to_tmpDef()
        ' Copies the edit buffer into the second buffer, including XPar. Fields of tmpDef that are
        ' not copied keep their values.
        Dim ix As Integer
        tmpPHeader.FileVersion = newPHeader.FileVersion
        tmpPHeader.is_upgrade = newPHeader.is_upgrade
        tmpPHeader.modified = newPHeader.modified
        tmpPHeader.modi_date = newPHeader.modi_date
        tmpPHeader.filename = newPHeader.filename
        tmpPHeader.password = newPHeader.password
        tmpPHeader.username = newPHeader.username
        tmpPHeader.signature = newPHeader.signature
        For ix = 0 To 9
            tmpDef(ix).Ptype = newDef(ix).Ptype
            tmpDef(ix).Name = newDef(ix).Name
            tmpDef(ix).tvSet = newDef(ix).tvSet
            tmpDef(ix).IE = newDef(ix).IE
            tmpDef(ix).IgnSource = newDef(ix).IgnSource
            tmpDef(ix).Pex_NI = newDef(ix).Pex_NI
            tmpDef(ix).Pm_NI = newDef(ix).Pm_NI
            tmpDef(ix).Conc = newDef(ix).Conc
            tmpDef(ix).ConcType = newDef(ix).ConcType
            tmpDef(ix).Inertgas = newDef(ix).Inertgas
            tmpDef(ix).XParName = newDef(ix).XParName
            tmpDef(ix).XParUnit = newDef(ix).XParUnit
            tmpDef(ix).XPar = newDef(ix).XPar
            tmpDef(ix).XParMax = newDef(ix).XParMax
            tmpDef(ix).XParType = newDef(ix).XParType
            tmpDef(ix).Interpolation = newDef(ix).Interpolation
            tmpDef(ix).Pic1_X = newDef(ix).Pic1_X
            tmpDef(ix).Pic1_Y = newDef(ix).Pic1_Y
            tmpDef(ix).Pic2_X = newDef(ix).Pic2_X
            tmpDef(ix).Pic2_Y = newDef(ix).Pic2_Y
            tmpDef(ix).SCol = newDef(ix).SCol
            tmpDef(ix).MCol = newDef(ix).MCol
            tmpDef(ix).XCol = newDef(ix).XCol
            tmpDef(ix).show_Pmax = newDef(ix).show_Pmax
            tmpDef(ix).show_dPdt = newDef(ix).show_dPdt
            tmpDef(ix).show_Kmax = newDef(ix).show_Kmax
            tmpDef(ix).show_LEL = newDef(ix).show_LEL
            tmpDef(ix).show_LOC = newDef(ix).show_LOC
            tmpDef(ix).show_t1min = newDef(ix).show_t1min
        Next
    End Sub
    Public Sub Copy_ProcDef_to_Kproc(ByVal vessel As Integer)
        ' Replaces the procedure settings of the open product with block vessel of the procedure
        ' file, including XPar and the header. The Kproc counters, results and tolerances are
        ' kept.
        Dim ix As Integer
        Kprhead.FileVersion = ProcHeader(vessel).FileVersion
        Kprhead.is_upgrade = ProcHeader(vessel).is_upgrade
        Kprhead.modified = ProcHeader(vessel).modified
        Kprhead.modi_date = ProcHeader(vessel).modi_date
        Kprhead.filename = ProcHeader(vessel).filename
        Kprhead.password = ProcHeader(vessel).password
        Kprhead.username = ProcHeader(vessel).username
        Kprhead.signature = ProcHeader(vessel).signature

        For ix = 0 To 9
            Kproc(ix).Ptype = ProcDef(vessel, ix).Ptype
            Kproc(ix).Name = ProcDef(vessel, ix).Name
            Kproc(ix).tvSet = ProcDef(vessel, ix).tvSet
            Kproc(ix).IE = ProcDef(vessel, ix).IE
            Kproc(ix).IgnSource = ProcDef(vessel, ix).IgnSource
            Kproc(ix).Pex_NI = ProcDef(vessel, ix).Pex_NI
            Kproc(ix).Pm_NI = ProcDef(vessel, ix).Pm_NI
            Kproc(ix).Conc = ProcDef(vessel, ix).Conc
            Kproc(ix).ConcType = ProcDef(vessel, ix).ConcType
            Kproc(ix).Inertgas = ProcDef(vessel, ix).Inertgas
            Kproc(ix).XParName = ProcDef(vessel, ix).XParName
            Kproc(ix).XParUnit = ProcDef(vessel, ix).XParUnit
            Kproc(ix).XPar = ProcDef(vessel, ix).XPar
            Kproc(ix).XParMax = ProcDef(vessel, ix).XParMax
            Kproc(ix).XParType = ProcDef(vessel, ix).XParType
            Kproc(ix).Interpolation = ProcDef(vessel, ix).Interpolation
            Kproc(ix).Pic1_X = ProcDef(vessel, ix).Pic1_X
            Kproc(ix).Pic1_Y = ProcDef(vessel, ix).Pic1_Y
            Kproc(ix).Pic2_X = ProcDef(vessel, ix).Pic2_X
            Kproc(ix).Pic2_Y = ProcDef(vessel, ix).Pic2_Y
            Kproc(ix).SCol = ProcDef(vessel, ix).SCol
            Kproc(ix).MCol = ProcDef(vessel, ix).MCol
            Kproc(ix).XCol = ProcDef(vessel, ix).XCol
            Kproc(ix).show_Pmax = ProcDef(vessel, ix).show_Pmax
            Kproc(ix).show_dPdt = ProcDef(vessel, ix).show_dPdt
            Kproc(ix).show_Kmax = ProcDef(vessel, ix).show_Kmax
            Kproc(ix).show_LEL = ProcDef(vessel, ix).show_LEL
            Kproc(ix).show_LOC = ProcDef(vessel, ix).show_LOC
            Kproc(ix).show_t1min = ProcDef(vessel, ix).show_t1min
        Next
    End Sub
    Public Sub Copy_newDef_to_ProcDef(ByVal vessel As Integer)
        ' Stores the edit buffer into block vessel ahead of ProcFile_Write. XPar is not copied, so
        ' the block keeps its own XPar.
        Dim new_index As Integer
        ProcHeader(vessel).FileVersion = newPHeader.FileVersion
        ProcHeader(vessel).is_upgrade = newPHeader.is_upgrade
        ProcHeader(vessel).modified = newPHeader.modified
        ProcHeader(vessel).modi_date = newPHeader.modi_date
        ProcHeader(vessel).filename = newPHeader.filename
        ProcHeader(vessel).password = newPHeader.password
        ProcHeader(vessel).username = newPHeader.username
        ProcHeader(vessel).signature = newPHeader.signature

        For new_index = 0 To 9
            ProcDef(vessel, new_index).Ptype = newDef(new_index).Ptype
            ProcDef(vessel, new_index).Name = newDef(new_index).Name
            ProcDef(vessel, new_index).tvSet = newDef(new_index).tvSet
            ProcDef(vessel, new_index).IE = newDef(new_index).IE
            ProcDef(vessel, new_index).IgnSource = newDef(new_index).IgnSource
            ProcDef(vessel, new_index).Pex_NI = newDef(new_index).Pex_NI
            ProcDef(vessel, new_index).Pm_NI = newDef(new_index).Pm_NI
            ProcDef(vessel, new_index).Conc = newDef(new_index).Conc
            ProcDef(vessel, new_index).ConcType = newDef(new_index).ConcType
            ProcDef(vessel, new_index).Inertgas = newDef(new_index).Inertgas
            ProcDef(vessel, new_index).XParName = newDef(new_index).XParName
            ProcDef(vessel, new_index).XParUnit = newDef(new_index).XParUnit
            ProcDef(vessel, new_index).XParMax = newDef(new_index).XParMax
            ProcDef(vessel, new_index).XParType = newDef(new_index).XParType
            ProcDef(vessel, new_index).Pic1_X = newDef(new_index).Pic1_X
            ProcDef(vessel, new_index).Pic1_Y = newDef(new_index).Pic1_Y
            ProcDef(vessel, new_index).Pic2_X = newDef(new_index).Pic2_X
            ProcDef(vessel, new_index).Pic2_Y = newDef(new_index).Pic2_Y
            ProcDef(vessel, new_index).SCol = newDef(new_index).SCol
            ProcDef(vessel, new_index).MCol = newDef(new_index).MCol
            ProcDef(vessel, new_index).XCol = newDef(new_index).XCol
            ProcDef(vessel, new_index).Interpolation = newDef(new_index).Interpolation
            ProcDef(vessel, new_index).show_t1min = newDef(new_index).show_t1min
            ProcDef(vessel, new_index).show_Pmax = newDef(new_index).show_Pmax
            ProcDef(vessel, new_index).show_dPdt = newDef(new_index).show_dPdt
            ProcDef(vessel, new_index).show_Kmax = newDef(new_index).show_Kmax
            ProcDef(vessel, new_index).show_LEL = newDef(new_index).show_LEL
            ProcDef(vessel, new_index).show_LOC = newDef(new_index).show_LOC
        Next
    End Sub
    '---------------------------------------------------------------------------------------------
    Public Sub ProcFile_Default()
        ' Fills both blocks with built-in definitions. Block 0 gets a common default in all ten
        ' slots and then specific procedures in slots 0..7; block 1 gets them in slots 0..4, and
        ' the remaining slots keep the '-' placeholder. Names and inert gas texts are German when
        ' K_USER.HelpLang is 1 and English otherwise.
        Dim new_index As Integer

        ProcHeader(0).FileVersion = 7000
        ProcHeader(0).is_upgrade = False
        ProcHeader(0).modified = False
        ProcHeader(0).modi_date = New DateTime(2008, 12, 5)
        ProcHeader(0).filename = "default"
        ProcHeader(0).password = ""
        ProcHeader(0).username = "CC"
        ProcHeader(0).signature = "Belnonor AG"

        ' The common values come first. The per-slot assignments below override only what they
        ' set, so, for example, the colours come from this loop for every slot.
        For new_index = 0 To 9
            ProcDef(0, new_index).Name = "-"
            ProcDef(0, new_index).Ptype = 0
            ProcDef(0, new_index).tvSet = CType(60, Single)
            ProcDef(0, new_index).IE = 10000
            ProcDef(0, new_index).IgnSource = 1
            ProcDef(0, new_index).Pex_NI = CType(2, Single)
            ProcDef(0, new_index).Pm_NI = CType(0.4, Single)
            ProcDef(0, new_index).Conc = 60
            ProcDef(0, new_index).ConcType = 0
            ProcDef(0, new_index).Inertgas = ""
            ProcDef(0, new_index).XParName = ""
            ProcDef(0, new_index).XParUnit = ""
            ProcDef(0, new_index).XPar = 0
            ProcDef(0, new_index).XParMax = 0
            ProcDef(0, new_index).XParType = 0
            ProcDef(0, new_index).Interpolation = iLinear
            ProcDef(0, new_index).Pic1_X = 12
            ProcDef(0, new_index).Pic1_Y = 22
            ProcDef(0, new_index).Pic2_X = 12
            ProcDef(0, new_index).Pic2_Y = 23
            ProcDef(0, new_index).SCol = System.Drawing.Color.Black.ToArgb
            ProcDef(0, new_index).MCol = System.Drawing.Color.DarkGreen.ToArgb
            ProcDef(0, new_index).XCol = System.Drawing.Color.Red.ToArgb
            ProcDef(0, new_index).show_Pmax = False
            ProcDef(0, new_index).show_dPdt = False
            ProcDef(0, new_index).show_Kmax = False
            ProcDef(0, new_index).show_LEL = False
            ProcDef(0, new_index).show_LOC = False
            ProcDef(0, new_index).show_t1min = False
        Next
        If K_USER.HelpLang = 1 Then
            ProcDef(0, 0).Name = "Kontrollversuch"
        Else
            ProcDef(0, 0).Name = "Test check"
        End If

        ' Slot 0 of block 0 uses interpolation 2 (iNone) and its own Pic positions, and its show
        ' flags stay False from the loop.
        ProcDef(0, 0).Ptype = 0  'Empty Vessel / Empty tube... final value is valid
        ProcDef(0, 0).tvSet = 60
        ProcDef(0, 0).IE = 0
        ProcDef(0, 0).IgnSource = 0
        ProcDef(0, 0).Pex_NI = 0.1
        ProcDef(0, 0).Pm_NI = 0.1
        ProcDef(0, 0).Conc = 0
        ProcDef(0, 0).ConcType = 0
        ProcDef(0, 0).XParName = ""
        ProcDef(0, 0).XParUnit = ""
        ProcDef(0, 0).XPar = 0
        ProcDef(0, 0).XParMax = 0
        ProcDef(0, 0).XParType = 0
        ProcDef(0, 0).Interpolation = 2
        ProcDef(0, 0).Pic1_X = 1
        ProcDef(0, 0).Pic1_Y = 24
        ProcDef(0, 0).Pic2_X = 1
        ProcDef(0, 0).Pic2_Y = 25
        If K_USER.HelpLang = 1 Then
            ProcDef(0, 1).Name = "Staub:  Pmax, Kmax"
        Else
            ProcDef(0, 1).Name = "Dust:  Pmax, Kmax"
        End If
        ProcDef(0, 1).Ptype = Proc_Dust_PmaxKmax
        ProcDef(0, 1).tvSet = 60
        ProcDef(0, 1).IE = 10000
        ProcDef(0, 1).IgnSource = 1
        ProcDef(0, 1).Pex_NI = CType(2, Single)
        ProcDef(0, 1).Pm_NI = CType(0.4, Single)
        ProcDef(0, 1).Conc = 60
        ProcDef(0, 1).ConcType = CType(0, Short)
        ProcDef(0, 1).XParName = ""
        ProcDef(0, 1).XParUnit = ""
        ProcDef(0, 1).XPar = 0
        ProcDef(0, 1).XParMax = 0
        ProcDef(0, 1).XParType = 0
        ProcDef(0, 1).Interpolation = 0
        ProcDef(0, 1).Pic1_X = 12
        ProcDef(0, 1).Pic1_Y = 22
        ProcDef(0, 1).Pic2_X = 12
        ProcDef(0, 1).Pic2_Y = 23
        ProcDef(0, 1).show_Pmax = True
        ProcDef(0, 1).show_dPdt = True
        ProcDef(0, 1).show_Kmax = True
        ProcDef(0, 1).show_t1min = True


        If K_USER.HelpLang = 1 Then
            ProcDef(0, 2).Name = "Staub:  UEG"
        Else
            ProcDef(0, 2).Name = "Dust:  LEL"
        End If
        ProcDef(0, 2).Ptype = Proc_Dust_LEL
        ProcDef(0, 2).tvSet = 60
        ProcDef(0, 2).IE = 2000
        ProcDef(0, 2).IgnSource = 1
        ProcDef(0, 2).Pex_NI = 0.5
        ProcDef(0, 2).Pm_NI = 0.2
        ProcDef(0, 2).Conc = 30
        ProcDef(0, 2).ConcType = 0
        ProcDef(0, 2).XParName = ""
        ProcDef(0, 2).XParUnit = ""
        ProcDef(0, 2).XPar = 0
        ProcDef(0, 2).XParMax = 0
        ProcDef(0, 2).XParType = 0
        ProcDef(0, 2).Interpolation = 0
        ProcDef(0, 2).Pic1_X = 12
        ProcDef(0, 2).Pic1_Y = 22
        ProcDef(0, 2).Pic2_X = 12
        ProcDef(0, 2).Pic2_Y = 23
        ProcDef(0, 2).show_LEL = True


        If K_USER.HelpLang = 1 Then
            ProcDef(0, 3).Name = "Staub:  SGK"
            ProcDef(0, 3).Inertgas = "Stickstoff"
        Else
            ProcDef(0, 3).Name = "Dust:  LOC"
            ProcDef(0, 3).Inertgas = "Nitrogen"
        End If
        ProcDef(0, 3).Ptype = Proc_Dust_LOC
        ProcDef(0, 3).tvSet = 60
        ProcDef(0, 3).IE = 2000
        ProcDef(0, 3).IgnSource = 1
        ProcDef(0, 3).Pex_NI = 0.5
        ProcDef(0, 3).Pm_NI = 0.2
        ProcDef(0, 3).Conc = 60
        ProcDef(0, 3).ConcType = 0
        ProcDef(0, 3).XParName = "O2"
        ProcDef(0, 3).XParUnit = "%"
        ProcDef(0, 3).XPar = 0
        ProcDef(0, 3).XParMax = 20.8
        ProcDef(0, 3).XParType = 3
        ProcDef(0, 3).Interpolation = 0
        ProcDef(0, 3).Pic1_X = 11
        ProcDef(0, 3).Pic1_Y = 22
        ProcDef(0, 3).Pic2_X = 11
        ProcDef(0, 3).Pic2_Y = 23
        ProcDef(0, 3).show_LOC = True


        If K_USER.HelpLang = 1 Then
            ProcDef(0, 4).Name = "Staub:  Explosionsfähigkeit"
        Else
            ProcDef(0, 4).Name = "Dust:  Explosibility"
        End If
        ProcDef(0, 4).Ptype = Proc_Dust_PmaxKmax
        ProcDef(0, 4).tvSet = 60
        ProcDef(0, 4).IE = 2000
        ProcDef(0, 4).IgnSource = 1
        ProcDef(0, 4).Pex_NI = 0.5
        ProcDef(0, 4).Pm_NI = 0.2
        ProcDef(0, 4).Conc = 60
        ProcDef(0, 4).ConcType = 0
        ProcDef(0, 4).XParName = ""
        ProcDef(0, 4).XParUnit = ""
        ProcDef(0, 4).XPar = 0
        ProcDef(0, 4).XParMax = 0
        ProcDef(0, 4).XParType = 0
        ProcDef(0, 4).Interpolation = 0
        ProcDef(0, 4).Pic1_X = 12
        ProcDef(0, 4).Pic1_Y = 22
        ProcDef(0, 4).Pic2_X = 12
        ProcDef(0, 4).Pic2_Y = 23
        ProcDef(0, 4).show_Pmax = True
        ProcDef(0, 4).show_dPdt = True
        ProcDef(0, 4).show_Kmax = True


        If K_USER.HelpLang = 1 Then
            ProcDef(0, 5).Name = "Gas:  Pmax, Kmax, UEG"
        Else
            ProcDef(0, 5).Name = "Gas:  Pmax, Kmax, LEL"
        End If
        ProcDef(0, 5).Ptype = Proc_Gas_PmaxKmax_LEL
        ProcDef(0, 5).tvSet = 0
        ProcDef(0, 5).IE = 10
        ProcDef(0, 5).IgnSource = 3
        ProcDef(0, 5).Pex_NI = 0.1
        ProcDef(0, 5).Pm_NI = 0.1
        ProcDef(0, 5).Conc = 10
        ProcDef(0, 5).ConcType = 1
        ProcDef(0, 5).XParName = ""
        ProcDef(0, 5).XParUnit = ""
        ProcDef(0, 5).XPar = 0
        ProcDef(0, 5).XParMax = 0
        ProcDef(0, 5).XParType = 0
        ProcDef(0, 5).Interpolation = 0
        ProcDef(0, 5).Pic1_X = 12
        ProcDef(0, 5).Pic1_Y = 22
        ProcDef(0, 5).Pic2_X = 12
        ProcDef(0, 5).Pic2_Y = 23
        ProcDef(0, 5).show_Pmax = True
        ProcDef(0, 5).show_dPdt = True
        ProcDef(0, 5).show_Kmax = True
        ProcDef(0, 5).show_LEL = True


        If K_USER.HelpLang = 1 Then
            ProcDef(0, 6).Name = "Gas:  SGK"
            ProcDef(0, 6).Inertgas = "Stickstoff"
        Else
            ProcDef(0, 6).Name = "Gas:  LOC"
            ProcDef(0, 6).Inertgas = "Nitrogen"
        End If
        ProcDef(0, 6).Ptype = Proc_Gas_LOC
        ProcDef(0, 6).tvSet = 0
        ProcDef(0, 6).IE = 10
        ProcDef(0, 6).IgnSource = 3
        ProcDef(0, 6).Pex_NI = 0.1
        ProcDef(0, 6).Pm_NI = 0.1
        ProcDef(0, 6).Conc = 10
        ProcDef(0, 6).ConcType = 1
        ProcDef(0, 6).XParName = "O2"
        ProcDef(0, 6).XParUnit = "%"
        ProcDef(0, 6).XPar = 0
        ProcDef(0, 6).XParMax = 20.8
        ProcDef(0, 6).XParType = 3
        ProcDef(0, 6).Interpolation = 0
        ProcDef(0, 6).Pic1_X = 11
        ProcDef(0, 6).Pic1_Y = 22
        ProcDef(0, 6).Pic2_X = 11
        ProcDef(0, 6).Pic2_Y = 23
        ProcDef(0, 6).show_LOC = True


        If K_USER.HelpLang = 1 Then
            ProcDef(0, 7).Name = "Hybrid:  Pmax, Kmax"
        Else
            ProcDef(0, 7).Name = "Hybrid:  Pmax, Kmax"
        End If
        ProcDef(0, 7).Ptype = Proc_Hybrid_PmaxKmax
        ProcDef(0, 7).tvSet = 60
        ProcDef(0, 7).IE = 10000
        ProcDef(0, 7).IgnSource = 1
        ProcDef(0, 7).Pex_NI = 2
        ProcDef(0, 7).Pm_NI = 0.4
        ProcDef(0, 7).Conc = 60
        ProcDef(0, 7).ConcType = 0
        ProcDef(0, 7).XParName = "C3H8"
        ProcDef(0, 7).XParUnit = "% V/V"
        ProcDef(0, 7).XPar = 0
        ProcDef(0, 7).XParMax = 100
        ProcDef(0, 7).XParType = 3
        ProcDef(0, 7).Interpolation = 0
        ProcDef(0, 7).Pic1_X = 11
        ProcDef(0, 7).Pic1_Y = 22
        ProcDef(0, 7).Pic2_X = 11
        ProcDef(0, 7).Pic2_Y = 23
        ProcDef(0, 7).show_Pmax = True
        ProcDef(0, 7).show_dPdt = True
        ProcDef(0, 7).show_Kmax = True

        ' Block 1 repeats the same pattern with its own defaults. Pex_NI and Pm_NI default to 0.3
        ' here, and tvSet is 600 in slots 0, 1 and 4.
        ProcHeader(1).FileVersion = 7000
        ProcHeader(1).is_upgrade = False
        ProcHeader(1).modified = False
        ProcHeader(1).modi_date = New DateTime(2008, 12, 5)
        ProcHeader(1).filename = "default"
        ProcHeader(1).password = ""
        ProcHeader(1).username = "CC"
        ProcHeader(1).signature = "Belnonor AG"
        For new_index = 0 To 9
            ProcDef(1, new_index).Name = "-"
            ProcDef(1, new_index).Ptype = 0
            ProcDef(1, new_index).tvSet = CType(60, Single)
            ProcDef(1, new_index).IE = 10000
            ProcDef(1, new_index).IgnSource = 1
            ProcDef(1, new_index).Pex_NI = CType(0.3, Single)
            ProcDef(1, new_index).Pm_NI = CType(0.3, Single)
            ProcDef(1, new_index).Conc = 60
            ProcDef(1, new_index).ConcType = 0
            ProcDef(1, new_index).Inertgas = ""
            ProcDef(1, new_index).XParName = ""
            ProcDef(1, new_index).XParUnit = ""
            ProcDef(1, new_index).XPar = 0
            ProcDef(1, new_index).XParMax = 0
            ProcDef(1, new_index).XParType = 0
            ProcDef(1, new_index).Interpolation = 0
            ProcDef(1, new_index).Pic1_X = 12
            ProcDef(1, new_index).Pic1_Y = 22
            ProcDef(1, new_index).Pic2_X = 12
            ProcDef(1, new_index).Pic2_Y = 23
            ProcDef(1, new_index).SCol = System.Drawing.Color.Black.ToArgb
            ProcDef(1, new_index).MCol = System.Drawing.Color.DarkGreen.ToArgb
            ProcDef(1, new_index).XCol = System.Drawing.Color.Red.ToArgb
            ProcDef(1, new_index).show_Pmax = False
            ProcDef(1, new_index).show_dPdt = False
            ProcDef(1, new_index).show_Kmax = False
            ProcDef(1, new_index).show_LEL = False
            ProcDef(1, new_index).show_LOC = False
            ProcDef(1, new_index).show_t1min = False
        Next
        If K_USER.HelpLang = 1 Then
            ProcDef(1, 0).Name = "Staub:  Pmax, Kmax, UEG"
        Else
            ProcDef(1, 0).Name = "Dust:  Pmax, Kmax, LEL"
        End If
        ' Slots 0 and 2 of block 1 use the literal type codes 110 and 210, where the other slots
        ' use named constants.
        ProcDef(1, 0).Ptype = 110
        ProcDef(1, 0).tvSet = CType(600, Single)
        ProcDef(1, 0).IE = 10000
        ProcDef(1, 0).IgnSource = 1
        ProcDef(1, 0).Pex_NI = CType(0.3, Single)
        ProcDef(1, 0).Pm_NI = CType(0.3, Single)
        ProcDef(1, 0).Conc = 60
        ProcDef(1, 0).ConcType = 0
        ProcDef(1, 0).XParName = ""
        ProcDef(1, 0).XParUnit = ""
        ProcDef(1, 0).XPar = 0
        ProcDef(1, 0).XParMax = 0
        ProcDef(1, 0).XParType = 0
        ProcDef(1, 0).Interpolation = 0
        ProcDef(1, 0).Pic1_X = 12
        ProcDef(1, 0).Pic1_Y = 22
        ProcDef(1, 0).Pic2_X = 12
        ProcDef(1, 0).Pic2_Y = 23
        ProcDef(1, 0).show_Pmax = True
        ProcDef(1, 0).show_Kmax = True
        ProcDef(1, 0).show_LEL = True


        If K_USER.HelpLang = 1 Then
            ProcDef(1, 1).Name = "Staub:  SGK"
            ProcDef(1, 1).Inertgas = "Stickstoff"
        Else
            ProcDef(1, 1).Name = "Dust:  LOC"
            ProcDef(1, 1).Inertgas = "Nitrogen"
        End If
        ProcDef(1, 1).Ptype = Proc_Dust_LOC
        ProcDef(1, 1).tvSet = CType(600, Single)
        ProcDef(1, 1).IE = 10000
        ProcDef(1, 1).IgnSource = 1
        ProcDef(1, 1).Pex_NI = CType(0.3, Single)
        ProcDef(1, 1).Pm_NI = CType(0.3, Single)
        ProcDef(1, 1).Conc = 60
        ProcDef(1, 1).ConcType = 0
        ProcDef(1, 1).XParName = "O2"
        ProcDef(1, 1).XParUnit = "%"
        ProcDef(1, 1).XPar = 0
        ProcDef(1, 1).XParMax = 20.8
        ProcDef(1, 1).XParType = 3
        ProcDef(1, 1).Interpolation = 0
        ProcDef(1, 1).Pic1_X = 11
        ProcDef(1, 1).Pic1_Y = 22
        ProcDef(1, 1).Pic2_X = 11
        ProcDef(1, 1).Pic2_Y = 23
        ProcDef(1, 1).show_LOC = True

        If K_USER.HelpLang = 1 Then
            ProcDef(1, 2).Name = "Gas:  Pmax, Kmax, UEG"
        Else
            ProcDef(1, 2).Name = "Gas:  Pmax, Kmax, LEL"
        End If
        ProcDef(1, 2).Ptype = 210
        ProcDef(1, 2).tvSet = 0
        ProcDef(1, 2).IE = 250
        ProcDef(1, 2).IgnSource = 1
        ProcDef(1, 2).Pex_NI = CType(0.3, Single)
        ProcDef(1, 2).Pm_NI = CType(0.3, Single)
        ProcDef(1, 2).Conc = 10
        ProcDef(1, 2).ConcType = 1
        ProcDef(1, 2).XParName = ""
        ProcDef(1, 2).XParUnit = ""
        ProcDef(1, 2).XPar = 0
        ProcDef(1, 2).XParMax = 0
        ProcDef(1, 2).XParType = 0
        ProcDef(1, 2).Interpolation = 0
        ProcDef(1, 2).Pic1_X = 12
        ProcDef(1, 2).Pic1_Y = 22
        ProcDef(1, 2).Pic2_X = 12
        ProcDef(1, 2).Pic2_Y = 23
        ProcDef(1, 2).show_Pmax = True
        ProcDef(1, 2).show_Kmax = True
        ProcDef(1, 2).show_LEL = True

        If K_USER.HelpLang = 1 Then
            ProcDef(1, 3).Name = "Gas:  SGK"
            ProcDef(1, 3).Inertgas = "Stickstoff"
        Else
            ProcDef(1, 3).Name = "Gas:  LOC"
            ProcDef(1, 3).Inertgas = "Nitrogen"
        End If
        ProcDef(1, 3).Ptype = Proc_Gas_LOC
        ProcDef(1, 3).tvSet = 0
        ProcDef(1, 3).IE = 250
        ProcDef(1, 3).IgnSource = 1
        ProcDef(1, 3).Pex_NI = CType(0.3, Single)
        ProcDef(1, 3).Pm_NI = CType(0.3, Single)
        ProcDef(1, 3).Conc = 10
        ProcDef(1, 3).ConcType = 1
        ProcDef(1, 3).XParName = "O2"
        ProcDef(1, 3).XParUnit = "%"
        ProcDef(1, 3).XPar = 0
        ProcDef(1, 3).XParMax = 20.8
        ProcDef(1, 3).XParType = 3
        ProcDef(1, 3).Interpolation = 0
        ProcDef(1, 3).Pic1_X = 11
        ProcDef(1, 3).Pic1_Y = 22
        ProcDef(1, 3).Pic2_X = 11
        ProcDef(1, 3).Pic2_Y = 23
        ProcDef(1, 3).show_LOC = True


        If K_USER.HelpLang = 1 Then
            ProcDef(1, 4).Name = "Hybrides Gemisch:  Pmax, Kmax"
        Else
            ProcDef(1, 4).Name = "Hybrid mixture:  Pmax, Kmax"
        End If
        ProcDef(1, 4).Ptype = Proc_Hybrid_PmaxKmax
        ProcDef(1, 4).tvSet = 600
        ProcDef(1, 4).IE = 10000
        ProcDef(1, 4).IgnSource = 1
        ProcDef(1, 4).Pex_NI = CType(0.3, Single)
        ProcDef(1, 4).Pm_NI = CType(0.3, Single)
        ProcDef(1, 4).Conc = 60
        ProcDef(1, 4).ConcType = 0
        ProcDef(1, 4).XParName = "C3H8"
        ProcDef(1, 4).XParUnit = "% V/V"
        ProcDef(1, 4).XPar = 0
        ProcDef(1, 4).XParMax = 100
        ProcDef(1, 4).XParType = 3
        ProcDef(1, 4).Interpolation = 0
        ProcDef(1, 4).Pic1_X = 11
        ProcDef(1, 4).Pic1_Y = 22
        ProcDef(1, 4).Pic2_X = 11
        ProcDef(1, 4).Pic2_Y = 23
        ProcDef(1, 4).show_Pmax = True
        ProcDef(1, 4).show_Kmax = True
    End Sub
    '---------------------------------------------------------------------------------------------
    Public Function SimCurve_Read() As Boolean
        ' Loads the five simulation curves from SimCurve.dat in myPath into SimCurve(0..4). A
        ' missing file returns False and leaves SimCurve untouched. Otherwise the result is True
        ' once the loop finishes, even if Record_SimCurve has set FailNo for a record.
        Dim myPathFile As String
        Dim ix As Integer
        SimCurve_Read = False

        myPathFile = K_GBL.myPath + "SimCurve.dat"
        If Not IO.File.Exists(myPathFile) Then
            Exit Function
        End If

        Try
            If Ir IsNot Nothing Then Ir.Close()
            If Iw IsNot Nothing Then Iw.Close()
            If Ifs IsNot Nothing Then Ifs.Close()
            Ifs = New IO.FileStream(myPathFile, IO.FileMode.Open)
            Ir = New IO.BinaryReader(Ifs)

            For ix = 0 To 4
                Record_SimCurve(ix, False)
            Next

            SimCurve_Read = True

        Catch ex As Exception
            MsgBox("SimCurve_Read" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation)
        Finally
            If Ir IsNot Nothing Then Ir.Close()
            If Ifs IsNot Nothing Then Ifs.Close()
        End Try
    End Function
    '---------------------------------------------------------------------------------------------
    Public Function SimCurve_Write(ByVal Ktests_index As Integer, ByVal SimCurve_index As Integer) As Boolean
        ' Copies test slot Ktests_index into SimCurve slot SimCurve_index and writes just that
        ' record to SimCurve.dat. OpenOrCreate leaves the other four records in the file as they
        ' were.
        Dim myPathFile As String
        SimCurve_Write = False

        myPathFile = K_GBL.myPath + "SimCurve.dat"
        Try
            If Ir IsNot Nothing Then Ir.Close()
            If Iw IsNot Nothing Then Iw.Close()
            If Ifs IsNot Nothing Then Ifs.Close()

            Ifs = New IO.FileStream(myPathFile, IO.FileMode.OpenOrCreate)
            Iw = New IO.BinaryWriter(Ifs)

            ' Structure assignment copies the fields, but pressure_1 and pressure_2 are arrays, so
            ' they are copied as well and the simulation curve keeps its own data.
            SimCurve(SimCurve_index) = Ktests(Ktests_index)
            If Ktests(Ktests_index).pressure_1 IsNot Nothing Then SimCurve(SimCurve_index).pressure_1 = CType(Ktests(Ktests_index).pressure_1.Clone(), Short())
            If Ktests(Ktests_index).pressure_2 IsNot Nothing Then SimCurve(SimCurve_index).pressure_2 = CType(Ktests(Ktests_index).pressure_2.Clone(), Short())

            Record_SimCurve(SimCurve_index, True)

            SimCurve_Write = True
        Catch ex As Exception
            MsgBox("SimCurve_Write" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation)
        Finally
            If Iw IsNot Nothing Then Iw.Close()
            If Ifs IsNot Nothing Then Ifs.Close()
        End Try
    End Function
    '---------------------------------------------------------------------------------------------
    Sub Record_SimCurve(ByVal ix As Integer, ByVal write As Boolean)
        ' Uses the same layout as Record_Ktests, but the records start at ix*2560 from byte 0 and
        ' no FailNo check guards the entry. For example, ix 4 starts at 10240 and ends at 12800.
        Dim myPos As Integer
        Dim tx As Integer

        If ix < 0 Or ix > 4 Then Exit Sub

        Try
            myPos = ix * 256 * 10 'every record is 2560 Bytes
            Ifs.Position = myPos
            With SimCurve(ix)
                If write Then
                    Iw.Write(.test_date.ToOADate)
                    Iw.Write(.user_index)
                    Iw.Write(CShort(.valid))
                    Iw.Write(.SerieNo)
                    Iw.Write(.Proc_No)
                    Iw.Write(CShort(.with_curve))
                    Iw.Write(.Resolution)
                    Iw.Write(CShort(.Calculation))
                    Iw.Write(.IgnSource)
                    Iw.Write(.ConcType)
                    Iw.Write(.XParType)
                    Iw.Write(.Evaluation)
                    Iw.Write(.cFilter)
                    Iw.Write(.tvSet)
                    Iw.Write(.IE)
                    Iw.Write(.Conc)
                    Iw.Write(.XPar)
                    Iw.Write(.XParMax)
                    Iw.Write(.Pu)
                    Iw.Write(.Tu)
                    Iw.Write(CShort(.modified))

                    Ifs.Position = myPos + 100
                    Iw.Write(.Pex)
                    Iw.Write(.Pm)
                    Iw.Write(.dPdt)
                    Iw.Write(.Pd)
                    Iw.Write(.td)
                    Iw.Write(.tvEff)
                    Iw.Write(.t1)
                    Iw.Write(.t2)
                    Iw.Write(.tp)
                    Iw.Write(.tz)
                    Iw.Write(.Pa)
                    Iw.Write(.Pz)
                    Iw.Write(.wpy)
                    Iw.Write(.wpx)
                    Iw.Write(.Pi)
                    Iw.Write(.PexFlag)
                    Iw.Write(.PmFlag)
                    Iw.Write(.dPdtFlag)
                    Iw.Write(.PdFlag)
                    Iw.Write(.tdFlag)
                    Iw.Write(.tvEffFlag)
                    Iw.Write(.t1Flag)
                    Iw.Write(.t2Flag)
                    Iw.Write(.PiFlag)
                    Iw.Write(.IEFlag)

                    Ifs.Position = myPos + 200
                    Iw.Write(.C1_Pex)
                    Iw.Write(.C1_Pm)
                    Iw.Write(.C1_dPdt)
                    Iw.Write(.C1_Pd)
                    Iw.Write(.C1_td)
                    Iw.Write(.C1_tvEff)
                    Iw.Write(.C1_t1)
                    Iw.Write(.C1_t2)
                    Iw.Write(.C1_tp)
                    Iw.Write(.C1_tz)
                    Iw.Write(.C1_Pa)
                    Iw.Write(.C1_Pz)
                    Iw.Write(.C1_Pi)
                    Iw.Write(.C1_dPdta)
                    Iw.Write(.C1_wpya)
                    Iw.Write(.C1_wpxa)
                    Iw.Write(.C1_dPdtb)
                    Iw.Write(.C1_wpyb)
                    Iw.Write(.C1_wpxb)

                    Ifs.Position = myPos + 300
                    Iw.Write(.C2_Pex)
                    Iw.Write(.C2_Pm)
                    Iw.Write(.C2_dPdt)
                    Iw.Write(.C2_Pd)
                    Iw.Write(.C2_td)
                    Iw.Write(.C2_tvEff)
                    Iw.Write(.C2_t1)
                    Iw.Write(.C2_t2)
                    Iw.Write(.C2_tp)
                    Iw.Write(.C2_tz)
                    Iw.Write(.C2_Pa)
                    Iw.Write(.C2_Pz)
                    Iw.Write(.C2_Pi)
                    Iw.Write(.C2_dPdta)
                    Iw.Write(.C2_wpya)
                    Iw.Write(.C2_wpxa)
                    Iw.Write(.C2_dPdtb)
                    Iw.Write(.C2_wpyb)
                    Iw.Write(.C2_wpxb)

                    Ifs.Position = myPos + 400
                    Iw.Write(.O_Ymin)
                    Iw.Write(.O_Ymax)
                    Iw.Write(.O_Xmin)
                    Iw.Write(.O_Xmax)
                    Iw.Write(.P_Ymin)
                    Iw.Write(.P_Ymax)
                    Iw.Write(.P_Xmin)
                    Iw.Write(.P_Xmax)
                    Write_String(myPos + 450, 50, .comment)

                    Ifs.Position = myPos + 556
                    For tx = 0 To 500
                        Iw.Write(.pressure_1(tx))
                    Next
                    Ifs.Position = myPos + 556 + 1002
                    For tx = 0 To 500
                        Iw.Write(.pressure_2(tx))
                    Next
                Else
                    .test_date = DateTime.FromOADate(Ir.ReadDouble())
                    .user_index = Ir.ReadInt16()
                    .valid = CBool(Ir.ReadInt16())
                    .SerieNo = Ir.ReadInt16
                    .Proc_No = Ir.ReadInt16
                    .with_curve = CBool(Ir.ReadInt16())
                    .Resolution = Ir.ReadInt16
                    .Calculation = CBool(Ir.ReadInt16())
                    .IgnSource = Ir.ReadInt16
                    .ConcType = Ir.ReadInt16
                    .XParType = Ir.ReadInt16
                    .Evaluation = Ir.ReadInt16
                    .cFilter = Ir.ReadInt16
                    .tvSet = Ir.ReadSingle
                    .IE = Ir.ReadSingle
                    .Conc = Ir.ReadSingle
                    .XPar = Ir.ReadSingle
                    .XParMax = Ir.ReadSingle
                    .Pu = Ir.ReadSingle
                    .Tu = Ir.ReadSingle
                    .modified = CBool(Ir.ReadInt16())

                    Ifs.Position = myPos + 100
                    .Pex = Ir.ReadSingle
                    .Pm = Ir.ReadSingle
                    .dPdt = Ir.ReadSingle
                    .Pd = Ir.ReadSingle
                    .td = Ir.ReadSingle
                    .tvEff = Ir.ReadSingle
                    .t1 = Ir.ReadSingle
                    .t2 = Ir.ReadSingle
                    .tp = Ir.ReadSingle
                    .tz = Ir.ReadSingle
                    .Pa = Ir.ReadSingle
                    .Pz = Ir.ReadSingle
                    .wpy = Ir.ReadSingle
                    .wpx = Ir.ReadSingle
                    .Pi = Ir.ReadSingle
                    .PexFlag = Ir.ReadInt16
                    .PmFlag = Ir.ReadInt16
                    .dPdtFlag = Ir.ReadInt16
                    .PdFlag = Ir.ReadInt16
                    .tdFlag = Ir.ReadInt16
                    .tvEffFlag = Ir.ReadInt16
                    .t1Flag = Ir.ReadInt16
                    .t2Flag = Ir.ReadInt16
                    .PiFlag = Ir.ReadInt16
                    .IEFlag = Ir.ReadInt16

                    Ifs.Position = myPos + 200
                    .C1_Pex = Ir.ReadSingle
                    .C1_Pm = Ir.ReadSingle
                    .C1_dPdt = Ir.ReadSingle
                    .C1_Pd = Ir.ReadSingle
                    .C1_td = Ir.ReadSingle
                    .C1_tvEff = Ir.ReadSingle
                    .C1_t1 = Ir.ReadSingle
                    .C1_t2 = Ir.ReadSingle
                    .C1_tp = Ir.ReadSingle
                    .C1_tz = Ir.ReadSingle
                    .C1_Pa = Ir.ReadSingle
                    .C1_Pz = Ir.ReadSingle
                    .C1_Pi = Ir.ReadSingle
                    .C1_dPdta = Ir.ReadSingle
                    .C1_wpya = Ir.ReadSingle
                    .C1_wpxa = Ir.ReadSingle
                    .C1_dPdtb = Ir.ReadSingle
                    .C1_wpyb = Ir.ReadSingle
                    .C1_wpxb = Ir.ReadSingle

                    Ifs.Position = myPos + 300
                    .C2_Pex = Ir.ReadSingle
                    .C2_Pm = Ir.ReadSingle
                    .C2_dPdt = Ir.ReadSingle
                    .C2_Pd = Ir.ReadSingle
                    .C2_td = Ir.ReadSingle
                    .C2_tvEff = Ir.ReadSingle
                    .C2_t1 = Ir.ReadSingle
                    .C2_t2 = Ir.ReadSingle
                    .C2_tp = Ir.ReadSingle
                    .C2_tz = Ir.ReadSingle
                    .C2_Pa = Ir.ReadSingle
                    .C2_Pz = Ir.ReadSingle
                    .C2_Pi = Ir.ReadSingle
                    .C2_dPdta = Ir.ReadSingle
                    .C2_wpya = Ir.ReadSingle
                    .C2_wpxa = Ir.ReadSingle
                    .C2_dPdtb = Ir.ReadSingle
                    .C2_wpyb = Ir.ReadSingle
                    .C2_wpxb = Ir.ReadSingle

                    Ifs.Position = myPos + 400
                    .O_Ymin = Ir.ReadSingle
                    .O_Ymax = Ir.ReadSingle
                    .O_Xmin = Ir.ReadSingle
                    .O_Xmax = Ir.ReadSingle
                    .P_Ymin = Ir.ReadSingle
                    .P_Ymax = Ir.ReadSingle
                    .P_Xmin = Ir.ReadSingle
                    .P_Xmax = Ir.ReadSingle

                    .comment = Read_String(myPos + 450)

                    Ifs.Position = myPos + 556
                    For tx = 0 To 500
                        .pressure_1(tx) = Ir.ReadInt16
                    Next
                    Ifs.Position = myPos + 556 + 1002
                    For tx = 0 To 500
                        .pressure_2(tx) = Ir.ReadInt16
                    Next
                End If
            End With
        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Record_SimCurve")
        End Try
    End Sub
    ''' <summary>
    ''' Writes myString as a BinaryWriter length-prefixed string at an absolute position. Text
    ''' longer than maxlen is cut to maxlen - 1 characters, so with maxlen 30 a 40-character name is
    ''' stored as 29. Nothing is written as an empty string, and the limit counts characters, not
    ''' bytes.
    ''' </summary>
    Private Sub Write_String(ByVal position As Integer, ByVal maxlen As Integer, ByVal myString As String)
        If K_GBL.FailNo <> 0 Then Exit Sub

        Try
            If myString Is Nothing Then myString = ""
            Ifs.Position = position
            If myString.Length > maxlen Then
                Iw.Write(myString.Substring(0, maxlen - 1))
            Else
                Iw.Write(myString)
            End If
        Catch ex As Exception
            K_GBL.FailNo = Err.Number
            MsgBox("Unexpected error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "TELTEFEN-file:  Write_String")
        End Try
    End Sub
    ''' <summary>
    ''' Reads a length-prefixed string at an absolute position. On any error it returns an empty
    ''' string without setting FailNo, so a damaged string field does not stop the remaining
    ''' sections from loading.
    ''' </summary>
    Private Function Read_String(ByVal position As Integer) As String
        Read_String = ""
        If K_GBL.FailNo <> 0 Then Exit Function
        Try
            Ifs.Position = position
            Read_String = Ir.ReadString
            If Read_String Is Nothing Then Read_String = ""
        Catch ex As Exception
            Read_String = ""
        End Try
    End Function
    ''' <summary>
    ''' Builds the save name for an imported file. It takes the old name without its extension, or
    ''' without an existing _i6, _i7 or _i8 suffix of the same vessel type, and appends '_i' &amp;
    ''' ix and the vessel extension. For example, with ix '7' on a V20L file, both 'ABC.K20' and
    ''' 'ABC_i6.K20' become 'ABC_i7.K20'. Names of four characters or fewer are replaced by a
    ''' generated one.
    ''' </summary>
    Public Function TELTEFEN_imported(ByVal ix As String, ByVal myVessel As Short, ByVal oldname As String) As String
        Dim newname As String = ""
        Dim myDot As String
        Dim [myBase] As String = ""
        Dim n As Integer = oldname.Length

        If myVessel = V20L Then
            myDot = "_i" & ix & ".K20"
            [myBase] = "K20"
        Else
            myDot = "_i" & ix & ".1m3"
            [myBase] = "1M3"
        End If

        ' The test runs on the upper-cased name. Seven characters are then removed from the end,
        ' the length of a suffix such as '_i6.K20' or '_i6.1m3'.
        If oldname.ToUpper.Contains("_I6." & [myBase]) And n > 7 Then
            newname = oldname.Substring(0, n - 7)
        ElseIf oldname.ToUpper.Contains("_I7." & [myBase]) And n > 7 Then
            newname = oldname.Substring(0, n - 7)
        ElseIf oldname.ToUpper.Contains("_I8." & [myBase]) And n > 7 Then
            newname = oldname.Substring(0, n - 7)
        ElseIf n > 4 Then
            newname = oldname.Substring(0, n - 4)
        Else
            ' The generated name loses its 4-character extension before the suffix and extension
            ' are added.
            newname = Create_filename(myVessel, Now())
            newname = newname.Substring(0, newname.Length - 4)
        End If
        TELTEFEN_imported = newname & myDot
    End Function
End Module
