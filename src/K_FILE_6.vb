''' <summary>
''' Reads data files in the older TELTEFEN6 binary layout into module-level record arrays and
''' converts them into the program's current K7 structures. K6_File_Read drives a whole-file
''' upgrade. It opens the K-file and fills Grec_K6, Fshort_K6/Fstring_K6, the one curve block and
''' Test_K6 through the read helpers, then reads every curve block of a matching C-file if there is
''' one, and finally K6_Upgrade copies and rescales everything into Kglobal, Kinfo, Kproc and
''' Ktests. A second path, ProcFile_Import_Dialog, reads only the ten procedure records of a
''' 2100-byte procedure file into the import arrays and converts them into ProcDef and ProcHeader
''' for one vessel. All read helpers share the module-level stream Ifs and reader Ir, which the
''' caller opens first, and each helper seeks to fixed byte offsets. Each read helper returns
''' without reading while K_GBL.FailNo is nonzero.
''' </summary>
Module K_FILE_6

    '___________________________________________________________________________________
    '
    ' classic Type records defined for TELTEFEN-datafiles, used for PC-Software
    ' a copy is defined in K_FILE-module (with old and new variables)
    '___________________________________________________________________________________


    Public Structure G6_Record
        ''' <summary>
        ''' Header layout as read by K6_Global_Read: the 40-byte name at offset 0, ten Int16 values
        ''' from offset 40 and the ten Funct values from offset 60, so the header fields end at byte
        ''' 80 of the 100-byte header block. The trailing 20-character undef field is declared but
        ''' not read by this module.
        ''' </summary>
        <VBFixedString(40)> Public ProdName As String ' translated to K_FILE_var at upgrade
        Public TestNo As Short
        Public SerieNo As Short
        Public Proc_No As Short
        Public FileVersion As Short
        ''' <summary>
        ''' Sensor and Vessel are copied to Kequipm in K6_Upgrade; a Vessel of 0 makes the NI limits
        ''' there depend on the IE value of each procedure.
        ''' </summary>
        Public Sensor As Short
        Public Vessel As Short
        Public undef7 As Short
        Public undef8 As Short
        Public undef9 As Short
        ''' <summary>
        ''' Number of 100-byte test records stored from offset 4500. K6_AllTests_Read reads that
        ''' many records and K6_Upgrade converts that many tests.
        ''' </summary>
        Public TestCnt As Short
        ''' <summary>
        ''' One test count per procedure, indexes 0 to 9; K6_Upgrade copies Funct(i) into
        ''' Kproc(i).TestCnt. VBFixedArray only describes the size for file I/O, so the array exists
        ''' only after Initialize has run its ReDim.
        ''' </summary>
        <VBFixedArray(9)> Public Funct() As Short
        ''' <summary>
        ''' Allocates Funct with upper bound 9, one entry per procedure slot; a structure member
        ''' cannot be given an array size in its declaration.
        ''' </summary>
        Public Sub Initialize() ' VBFixedArrays proceeded
            ReDim Funct(9)
        End Sub
        <VBFixedString(20)> Public undef As String
    End Structure
    ''' <summary>
    ''' Single header record filled by K6_Global_Read. Its TestNo decides whether K6_Curve_Read
    ''' reads the K-file curve block, its TestCnt limits K6_AllTests_Read and K6_Upgrade, and its
    ''' Proc_No selects the active procedure.
    ''' </summary>
    Public Grec_K6 As G6_Record  ' Global-Record

    ''' <summary>
    ''' Fifty Int16 fields, 100 bytes, read in declaration order from the start of each 2400-byte
    ''' curve block by K6_Curve_Read. Adding, removing or reordering a field shifts every later
    ''' value, because the read order must match the file. K6_Upgrade takes tp, tz, Pa, Pz, wpy and
    ''' wpx from this record; the other test values come from Test_K6.
    ''' </summary>
    Public Structure C6_Record_1  ' custom Result Format A
        Public TestNo As Short
        Public SerieNo As Short
        Public Proc_No As Short
        ''' <summary>
        ''' After a block has been read, K6_Curve_Read sets CPointer to the test number stored in
        ''' that block.
        ''' </summary>
        Public CPointer As Short
        Public Resolution As Short
        Public Calculation As Short
        Public tvSet As Short
        Public IEmantissa As Short
        Public IEexponent As Short
        Public IgnSource As Short
        Public XPar As Short
        Public Conc As Short
        Public ConcType As Short
        Public XParMax As Short
        Public XParType As Short
        Public Evaluation As Short
        Public cFilter As Short
        Public Pu As Short
        Public Tu As Short
        Public modified As Short
        Public Pex As Short
        Public Pm As Short
        Public dPdt As Short
        Public Pd As Short
        Public td As Short
        Public tvEff As Short
        Public t1 As Short
        Public t2 As Short
        Public tp As Short
        Public tz As Short
        Public Pa As Short
        Public Pz As Short
        Public wpy As Short
        Public wpx As Short
        Public undef35 As Short
        Public undef36 As Short
        Public undef37 As Short
        Public undef38 As Short
        Public Pi As Short
        Public undef40 As Short
        Public PexFlag As Short
        Public PmFlag As Short
        Public dPdtFlag As Short
        Public PdFlag As Short
        Public tdFlag As Short
        Public tvEffFlag As Short
        Public t1Flag As Short
        Public t2Flag As Short
        Public PiFlag As Short
        Public IEFlag As Short
    End Structure
    ''' <summary>
    ''' Indexed by the test number stored in each curve block, not by the block's position in the
    ''' file. Slot 0 is not filled by the readers. A TestNo of 0 marks a slot as empty or invalid.
    ''' </summary>
    Public ResB_K6(100) As C6_Record_1 ' 1 based ! - TELTEFEN3: valid initialized

    ''' <summary>
    ''' Second 100-byte part of a curve block, read at block offset 100: twenty Int16 results for
    ''' curve 1, twenty for curve 2, then eight axis limits, a spare value and Revision.
    ''' </summary>
    Public Structure C6_Record_2  ' custom Result Format B
        Public C1_Pex As Short
        Public C1_Pm As Short
        Public C1_dPdt As Short
        Public C1_Pd As Short
        Public C1_td As Short
        Public C1_tvEff As Short
        Public C1_t1 As Short
        Public C1_t2 As Short
        Public C1_tp As Short
        Public C1_tz As Short
        Public C1_Pa As Short
        Public C1_Pz As Short
        Public C1_Pi As Short
        Public C1_undef64 As Short
        Public C1_dPdta As Short
        Public C1_wpya As Short
        Public C1_wpxa As Short
        Public C1_dPdtb As Short
        Public C1_wpyb As Short
        Public C1_wpxb As Short
        Public C2_Pex As Short
        Public C2_Pm As Short
        Public C2_dPdt As Short
        Public C2_Pd As Short
        Public C2_td As Short
        Public C2_tvEff As Short
        Public C2_t1 As Short
        Public C2_t2 As Short
        Public C2_tp As Short
        Public C2_tz As Short
        Public C2_Pa As Short
        Public C2_Pz As Short
        Public C2_Pi As Short
        Public C2_undef64 As Short
        Public C2_dPdta As Short
        Public C2_wpya As Short
        Public C2_wpxa As Short
        Public C2_dPdtb As Short
        Public C2_wpyb As Short
        Public C2_wpxb As Short
        Public O_Ymin As Short
        Public O_Ymax As Short
        Public O_Xmin As Short
        Public O_Xmax As Short
        Public P_Ymin As Short
        Public P_Ymax As Short
        Public P_Xmin As Short
        Public P_Xmax As Short
        Public undef99 As Short
        ''' <summary>
        ''' K6_Curve_Read keeps the block's TestNo only when this value is 1; any other value resets
        ''' ResB_K6 TestNo to 0.
        ''' </summary>
        Public Revision As Short
    End Structure
    ''' <summary>
    ''' Shares its index with ResB_K6. K6_Upgrade reads ResI_K6(i) for test i and rescales each
    ''' value: pressures by 100, times by 5.
    ''' </summary>
    Public ResI_K6(100) As C6_Record_2 ' 1 based ! - TELTEFEN3: valid initialized

    ''' <summary>
    ''' One Int16 sample per element, kept as a structure so the pressure array mirrors the record
    ''' shape of the file.
    ''' </summary>
    Public Structure C6_Record_3  ' pressure values
        Public pressure As Short
    End Structure
    ''' <summary>
    ''' First index selects the curve (0 or 1), the second the test number and the third the sample,
    ''' 1 to 500. Each curve occupies 1000 bytes of a block, at block offsets 400 and 1400. First
    ''' index 2 and sample 0 are not filled by this module.
    ''' </summary>
    Public PRec_K6(2, 100, 500) As C6_Record_3 ' 1 based ! - initialized default=1

    ''' <summary>
    ''' Two 100-character memo strings per test, read from block offsets 200 and 300 into CRec_K6(0,
    ''' n) and CRec_K6(1, n).
    ''' </summary>
    <VBFixedString(100)> Public CRec_K6(1, 100) As String ' 1 based ! - 2=memo & serialcom ?

    ''' <summary>
    ''' Fifty Int16 fields, the first 100 bytes of each 200-byte procedure record, which starts at
    ''' 100 + 200 * FuncNo. K6_Procedures and K6_Procedures_Import_Read both read the fields in this
    ''' declaration order, so the order must stay as it is.
    ''' </summary>
    Public Structure F6_Record_Short
        Public TestAct As Short
        Public SerieAct As Short
        Public Proc_act As Short
        Public CPointer As Short
        Public Resolution As Short
        Public Calculation As Short
        Public tvSet As Short
        Public IEmantissa As Short
        Public IEexponent As Short
        Public IgnSource As Short
        Public XPar As Short
        Public Conc As Short
        Public ConcType As Short
        Public XParMax As Short
        Public XParType As Short
        Public Evaluation As Short
        Public cFilter As Short
        Public Pu As Short
        Public Tu As Short
        Public modified As Short
        Public Pex As Short
        Public Pm As Short
        Public dPdt As Short
        Public Pd As Short
        Public td As Short
        Public tvEff As Short
        Public t1 As Short
        Public t2 As Short
        Public Pi As Short
        Public Kmax As Short
        Public PexFlag As Short
        Public PmFlag As Short
        Public dPdtFlag As Short
        Public PdFlag As Short
        Public tdFlag As Short
        Public tvEffFlag As Short
        Public t1Flag As Short
        Public t2Flag As Short
        Public PiFlag As Short
        Public IEFlag As Short
        Public Interpolation As Short
        Public Pic1_X As Short
        Public Pic1_Y As Short
        Public Pic2_X As Short
        Public Pic2_Y As Short
        Public Pic3_X As Short
        Public Pic3_Y As Short
        ''' <summary>
        ''' SCol, MCol and XCol hold QBColor indexes that K6_Upgrade turns into ARGB values. The
        ''' import path does not use them and sets fixed colours instead.
        ''' </summary>
        Public SCol As Short
        Public MCol As Short
        Public XCol As Short
    End Structure
    ''' <summary>
    ''' Procedures 0 to 9 of the K-file being upgraded; K6_Upgrade uses them to fill Kproc(0) to
    ''' Kproc(9).
    ''' </summary>
    Public Fshort_K6(9) As F6_Record_Short
    ''' <summary>
    ''' Filled only by K6_Procedures_Import_Read and read only by K6_Procedures_Import_Upgrade, so
    ''' an import leaves Fshort_K6 untouched.
    ''' </summary>
    Public Fshort_import(9) As F6_Record_Short ' used for import

    ''' <summary>
    ''' Second 100 bytes of each procedure record: Name at record offset 100, Info at 120, XParName
    ''' at 160 and tested_by at 180, that is 20 + 40 + 20 + 20 bytes. XParName holds a 5-character
    ''' name followed by a 5-character unit, which the upgrade code splits with Mid.
    ''' </summary>
    Public Structure F6_Record_String
        <VBFixedString(20)> Public Name As String
        <VBFixedString(40)> Public Info As String
        <VBFixedString(20)> Public XParName As String
        <VBFixedString(20)> Public tested_by As String
    End Structure
    ''' <summary>
    ''' Strings of K-file procedures 0 to 9. K6_Upgrade derives the procedure type from Name and
    ''' builds Kinfo from Info and tested_by.
    ''' </summary>
    Public Fstring_K6(9) As F6_Record_String
    ''' <summary>
    ''' String part of the imported procedures, kept apart from Fstring_K6 in the same way as
    ''' Fshort_import.
    ''' </summary>
    Public Fstring_import(9) As F6_Record_String ' used for import

    ''' <summary>
    ''' One 100-byte test record: forty Int16 values (80 bytes), then a 20-byte comment. Records
    ''' start at K-file offset 4500, so 100 records end the file at 4500 + 100 * 100 = 14500 bytes,
    ''' the size limit checked in K6_File_Read.
    ''' </summary>
    Public Structure T6_Record
        Public TestNo As Short
        Public SerieNo As Short
        Public Proc_No As Short
        ''' <summary>
        ''' A positive CPointer gives the converted test its with_curve flag in K6_Upgrade.
        ''' </summary>
        Public CPointer As Short
        Public Resolution As Short
        Public Calculation As Short
        Public tvSet As Short
        Public IEmantissa As Short
        Public IEexponent As Short
        Public IgnSource As Short
        Public XPar As Short
        Public Conc As Short
        Public ConcType As Short
        Public XParMax As Short
        ''' <summary>
        ''' On read, values below 2 are replaced by 2, together with an XParMax of 21.
        ''' </summary>
        Public XParType As Short
        Public Evaluation As Short
        Public cFilter As Short
        Public Pu As Short
        Public Tu As Short
        Public modified As Short
        Public Pex As Short
        Public Pm As Short
        Public dPdt As Short
        Public Pd As Short
        Public td As Short
        Public tvEff As Short
        Public t1 As Short
        Public t2 As Short
        Public Pi As Short
        Public Kmax As Short
        Public PexFlag As Short
        Public PmFlag As Short
        Public dPdtFlag As Short
        Public PdFlag As Short
        Public tdFlag As Short
        Public tvEffFlag As Short
        Public t1Flag As Short
        Public t2Flag As Short
        Public PiFlag As Short
        Public IEFlag As Short
        <VBFixedString(20)> Public Comment As String
    End Structure
    ''' <summary>
    ''' Indexed 1 to 100 by the record's position in the file. K6_Upgrade pairs Test_K6(i) with
    ''' Ktests(i) and with the curve data ResB_K6(i), ResI_K6(i) and PRec_K6(…, i).
    ''' </summary>
    Public Test_K6(100) As T6_Record ' 1 based ! - TELTEFEN3: valid initialized


#Region " function Read for TELTEFEN6 compatibility "

    ' module level file stream, writer and reader

    Dim Ifs As System.IO.FileStream
    ''' <summary>
    ''' Write_String writes through Iw. The open routines in this module close an existing writer
    ''' but create only Ifs and Ir.
    ''' </summary>
    Dim Iw As System.IO.BinaryWriter
    ''' <summary>
    ''' Ir reads little-endian Int16 values and raw bytes at the current Position of Ifs. The layout
    ''' is fixed by byte offset, so the helpers seek explicitly before each record or field group.
    ''' </summary>
    Dim Ir As System.IO.BinaryReader

    '---------------------------------------------------------------------------------------
    ' Procedure : K6_File_Read
    '
    ' Description : read K6-file and upgrade to K7-file
    '       calls K6_Upgrade()
    '---------------------------------------------------------------------------------------
    '
    Public Function K6_File_Read(ByVal myPath As String, ByVal myFile As String) As Boolean
        ' With On Error Resume Next, a failed open does not throw. The error stays in Err and is
        ' copied into K_GBL.FailNo after the stream lines, and the branches below test that copy.
        On Error Resume Next
        Dim myPathFile As String
        Dim myPathFileC As String
        Dim myRec As Integer

        ' ---- File Content Read -------
        K6_File_Read = False
        ' Both resets are needed because every read helper returns at once while K_GBL.FailNo is
        ' nonzero; an error left over from an earlier call would otherwise skip the whole read.
        Err.Clear()
        K_GBL.FailNo = 0

        myPathFile = myPath & myFile
        ' The C-file name is the K-file name with its first uppercase K replaced by C, so K050612
        ' gives C050612. The match is case-sensitive.
        myPathFileC = myPath & Replace(myFile, "K", "C", 1, 1) ' C-file result data

        ' A missing K-file returns False without any message.
        If System.IO.File.Exists(myPathFile) = False Then Exit Function

        Dim myInfo As System.IO.FileInfo
        myInfo = New System.IO.FileInfo(myPathFile)
        ' 14500 bytes is the largest size the layout allows: a 100-byte header, ten 200-byte
        ' procedures, one 2400-byte curve block and 100 test records of 100 bytes (100 + 2000 +
        ' 2400 + 10000). A longer file returns False without a message.
        If myInfo.Length > 14500 Then Exit Function  ' avoid reading real binary file

        ' ---- File Content Read
        If Ir IsNot Nothing Then Ir.Close()
        ' Closes the reader, writer and stream left from an earlier open before the module
        ' variables are reassigned, so the earlier file handle is released.
        If Iw IsNot Nothing Then Iw.Close()
        If Ifs IsNot Nothing Then Ifs.Close()

        ' The file is opened for reading only, so a read-only file can be loaded as well.
        Ifs = New System.IO.FileStream(myPathFile, IO.FileMode.Open, IO.FileAccess.Read)
        Ir = New System.IO.BinaryReader(Ifs)
        ' maxrec counts whole 100-byte records; a 4800-byte file gives 48.
        K_GBL.maxrec = CInt(Ifs.Length \ 100)
        ' Copies the error of the open, if any, so the branch below can test it. ErrorToString
        ' keeps the matching message for the error dialog.
        K_GBL.FailNo = Err.Number ' save Error-number for a short time
        K_GBL.FailText = ErrorToString()


        ' Only when the K-file opened: reset the counters, read the fixed parts in order, then add
        ' curves from the C-file and upgrade.
        If K_GBL.FailNo = 0 Then ' file open succesfull
            '
            ' initialize K6(K-file for User) global
            '
            For GDat6 As Integer = 0 To 9
                ' Zeroes the per-procedure test counts in the header record and in Kproc before
                ' the file values replace them.
                Grec_K6.Funct(GDat6) = 0 ' the testcounter
                Kproc(GDat6).TestCnt = 0
            Next
            For myRec = 1 To 100
                ' Clears the first 100 test slots and marks every Ktests entry as invalid and
                ' without a curve, so entries from a previously loaded file are not carried over
                ' when the new file has fewer tests.
                Test_K6(myRec).TestNo = 0
                Test_K6(myRec).CPointer = 0
                Ktests(myRec).valid = False
                Ktests(myRec).with_curve = False
            Next
            ' 
            ' Read the global definitions
            ' Read all proceedure definitions
            ' Read first result-curve
            '
            K6_Global_Read()
            ' The header read just before must come first: K6_Curve_Read(True, 1) reads the K-file
            ' curve block only when Grec_K6.TestNo is positive, and K6_AllTests_Read reads as many
            ' records as Grec_K6.TestCnt gives.
            K6_Procedures(False)
            K6_Curve_Read(True, 1)
            K6_AllTests_Read()
            ' 
            ' check if curve file exists and read all results
            ' only for V7 with K & C files, currently no original 2 file format !
            '
            K_GBL.K6_with_curve = False
            ' K6_with_curve records only whether a C-file exists. In K6_Upgrade it decides whether
            ' every test keeps its with_curve flag or only the last one does.
            If System.IO.File.Exists(myPathFileC) = True Then
                K_GBL.K6_with_curve = True
                If Ir IsNot Nothing Then Ir.Close()
                If Ifs IsNot Nothing Then Ifs.Close()
                ' The K-file stream is replaced by the C-file stream; everything needed from the
                ' K-file is already in memory at this point.
                Ifs = New System.IO.FileStream(myPathFileC, IO.FileMode.Open, IO.FileAccess.Read)
                Ir = New System.IO.BinaryReader(Ifs)
                ' Here maxrec holds the byte length, not a record count.
                K_GBL.maxrec = CInt(Ifs.Length)
                K_GBL.FailNo = Err.Number ' save Error-number for a short time
                K_GBL.FailText = ErrorToString()
                ' A C-file shorter than one 2400-byte block is opened, but no curve is read from
                ' it. The block count is the length divided by 2400, rounded down: 7200 bytes give
                ' blocks 1 to 3 at offsets 0, 2400 and 4800, and bytes after the last whole block
                ' are ignored.
                If K_GBL.FailNo = 0 And K_GBL.maxrec >= 2400 Then
                    Dim maxrec2 As Integer = K_GBL.maxrec \ 2400
                    For myRec = 1 To maxrec2
                        ' Each block carries its own test number, so block myRec fills the slot of
                        ' that test, which need not be slot myRec.
                        K6_Curve_Read(False, myRec)
                    Next
                End If ' Read file C
            End If ' file C open
            '
            ' find the K_FILE and upgrade to K7
            ' K_FILE.Kglobal is already initialized ! 
            '
            If K_GBL.FailNo = 0 Then
                ' Reached only if K_GBL.FailNo is still 0 after every read and the C-file open.
                ' Otherwise the function returns False and nothing is converted.
                K6_Upgrade(myPathFile)
                K6_File_Read = True
            End If
        Else
            ' Reached only when opening the K-file failed; shows the message saved in FailText.
            MsgBox("Unexpected error " & ControlChars.CrLf & ControlChars.CrLf & K_GBL.FailText, _
                MsgBoxStyle.Exclamation, "K6_File_Read")
        End If ' file open

        '++++++ special handling for cancel befor setting K_files
        If Ir IsNot Nothing Then Ir.Close()
        ' The reader and stream are closed on both the success and the error path of the open.
        If Ifs IsNot Nothing Then Ifs.Close()
    End Function


    '
    '------------------------------------------------------------------------------------
    ' Procedure : K6_Global_Read()
    ' Description : read K6-file to K6 global
    '------------------------------------------------------------------------------------
    '
    Public Sub K6_Global_Read()
        Dim data As String = ""
        Dim myTestNo As Integer
        '
        If K_GBL.FailNo <> 0 Then Exit Sub
        '
        Try
            ' If I reuse the same filestream and need to catch the beginning
            ' I write several reset like shown here.
            Ifs.Position = 0		'Global fixed length String
            ' The 40-byte product name at offset 0, read through Read_String, which trims leading
            ' and trailing spaces.
            Grec_K6.ProdName = Read_String(40) ' replaced in K7 by relevant file info
            ' The explicit seek keeps the following Int16 reads at offset 40 whatever number of
            ' bytes Read_String consumed.
            Ifs.Position = 40
            '
            Grec_K6.TestNo = Ir.ReadInt16()
            ' Ten Int16 values at offsets 40 to 59, in G6_Record order.
            Grec_K6.SerieNo = Ir.ReadInt16()
            Grec_K6.Proc_No = Ir.ReadInt16()
            Grec_K6.FileVersion = Ir.ReadInt16()
            Grec_K6.Sensor = Ir.ReadInt16()
            Grec_K6.Vessel = Ir.ReadInt16()
            Grec_K6.undef7 = Ir.ReadInt16()
            Grec_K6.undef8 = Ir.ReadInt16()
            Grec_K6.undef9 = Ir.ReadInt16()
            Grec_K6.TestCnt = Ir.ReadInt16()
            ' Funct(0) to Funct(9) follow at offsets 60 to 79, one test count per procedure.
            For GDat6 As Integer = 0 To 9
                Grec_K6.Funct(GDat6) = Ir.ReadInt16()
            Next
            ' Proc_No is 1-based in the file, while fs is a 0-based procedure index. Proc_No 3
            ' gives fs 2, Proc_No 0 gives -1, which is raised to 0, and Proc_No 11 or more gives a
            ' value above 9, which is set to 1.
            fs = Grec_K6.Proc_No - 1 ' last used setting done after read procedures
            If fs < 0 Then fs = 0
            If fs > 9 Then fs = 1    ' change to a active function or procedure
            file_modi = False ' set by end file read
            '
            '
        Catch e As Exception
            ' The exception is reported here and not rethrown, so K6_File_Read continues with its
            ' next call.
            FailNo = Err.Number ' save Error-number for a short time
            MsgBox("Unexpected error " & ControlChars.CrLf & ControlChars.CrLf & e.Message, _
                MsgBoxStyle.Exclamation, "K6_Global")
        End Try
    End Sub

    '
    '------------------------------------------------------------------------------------
    ' Procedure : K6_Procedures
    ' Description : read the 10 procedure definitions or write their tested_by strings
    '------------------------------------------------------------------------------------
    '
    Public Sub K6_Procedures(ByVal write As Boolean)
        Dim ptemp As String
        Dim FuncNo As Integer, myStart As Integer, maxlen As Integer
        '
        '
        If K_GBL.FailNo <> 0 Then Exit Sub
        '
        Try
            ' Each of the ten procedure records is reached by seeking to its absolute start, so a
            ' short read in one record does not shift the next. In write mode only the 20-byte
            ' tested_by field of each record is rewritten through Write_String; in read mode all
            ' fifty Int16 values and the four strings are loaded.
            For FuncNo = 0 To 9
                ' Each record is 200 bytes and follows the 100-byte header: procedure 0 starts at
                ' 100, procedure 9 at 100 + 9 * 200 = 1900, and the last record ends at 2100.
                myStart = 100 + FuncNo * 200 ' start/FuncNo, 20 Shorts=40 + String(20)=20
                '
                If write = True Then
                    ' tested_by lies 180 bytes into the record, at byte 280 for procedure 0 and
                    ' byte 2080 for procedure 9.
                    Ifs.Position = myStart + 180 ' in string part
                    Write_String(20, Fstring_K6(FuncNo).tested_by)
                Else
                    ' The fifty Int16 values fill record bytes 0 to 99 in F6_Record_Short order.
                    Ifs.Position = myStart
                    Fshort_K6(FuncNo).TestAct = Ir.ReadInt16()
                    Fshort_K6(FuncNo).SerieAct = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Proc_act = Ir.ReadInt16()
                    Fshort_K6(FuncNo).CPointer = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Resolution = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Calculation = Ir.ReadInt16()
                    Fshort_K6(FuncNo).tvSet = Ir.ReadInt16()
                    Fshort_K6(FuncNo).IEmantissa = Ir.ReadInt16()
                    Fshort_K6(FuncNo).IEexponent = Ir.ReadInt16()
                    Fshort_K6(FuncNo).IgnSource = Ir.ReadInt16()
                    Fshort_K6(FuncNo).XPar = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Conc = Ir.ReadInt16()
                    Fshort_K6(FuncNo).ConcType = Ir.ReadInt16()
                    Fshort_K6(FuncNo).XParMax = Ir.ReadInt16()
                    Fshort_K6(FuncNo).XParType = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Evaluation = Ir.ReadInt16()
                    Fshort_K6(FuncNo).cFilter = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Pu = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Tu = Ir.ReadInt16()
                    Fshort_K6(FuncNo).modified = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Pex = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Pm = Ir.ReadInt16()
                    Fshort_K6(FuncNo).dPdt = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Pd = Ir.ReadInt16()
                    Fshort_K6(FuncNo).td = Ir.ReadInt16()
                    Fshort_K6(FuncNo).tvEff = Ir.ReadInt16()
                    Fshort_K6(FuncNo).t1 = Ir.ReadInt16()
                    Fshort_K6(FuncNo).t2 = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Pi = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Kmax = Ir.ReadInt16()
                    Fshort_K6(FuncNo).PexFlag = Ir.ReadInt16()
                    Fshort_K6(FuncNo).PmFlag = Ir.ReadInt16()
                    Fshort_K6(FuncNo).dPdtFlag = Ir.ReadInt16()
                    Fshort_K6(FuncNo).PdFlag = Ir.ReadInt16()
                    Fshort_K6(FuncNo).tdFlag = Ir.ReadInt16()
                    Fshort_K6(FuncNo).tvEffFlag = Ir.ReadInt16()
                    Fshort_K6(FuncNo).t1Flag = Ir.ReadInt16()
                    Fshort_K6(FuncNo).t2Flag = Ir.ReadInt16()
                    Fshort_K6(FuncNo).PiFlag = Ir.ReadInt16()
                    Fshort_K6(FuncNo).IEFlag = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Interpolation = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Pic1_X = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Pic1_Y = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Pic2_X = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Pic2_Y = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Pic3_X = Ir.ReadInt16()
                    Fshort_K6(FuncNo).Pic3_Y = Ir.ReadInt16()
                    Fshort_K6(FuncNo).SCol = Ir.ReadInt16()
                    Fshort_K6(FuncNo).MCol = Ir.ReadInt16()
                    Fshort_K6(FuncNo).XCol = Ir.ReadInt16()
                    '
                    Fstring_K6(FuncNo).Name = Read_String(20) ' now as string
                    ' Name was read right after the shorts, at record offset 100, without a seek.
                    ' Info follows directly after the 20-byte name, at offset 120.
                    Ifs.Position = myStart + 120 ' string position = 1/5*60 + 1/2*40 = 120
                    Fstring_K6(FuncNo).Info = Read_String(40) ' short info until K_file_7
                    ' XParName starts at 160, after the 40-byte Info, and tested_by at 180, after
                    ' the 20-byte XParName.
                    Ifs.Position = myStart + 160 ' string position = 1/4*80 = 160
                    Fstring_K6(FuncNo).XParName = Read_String(20)
                    Ifs.Position = myStart + 180 ' string position = 1/4*80 = 180
                    Fstring_K6(FuncNo).tested_by = Read_String(20)
                End If
            Next
            '
        Catch e As Exception
            ' The loop ends at the first exception. Procedures read before it keep their new
            ' values; the later ones keep what they held before.
            FailNo = Err.Number ' save Error-number for a short time
            MsgBox("Unexpected error " & ControlChars.CrLf & ControlChars.CrLf & e.Message, _
                MsgBoxStyle.Exclamation, "K6_Procedures")
        End Try
    End Sub

    '
    '------------------------------------------------------------------------------------
    ' Procedure : K6_Curve_Read(cno)
    ' Description : read result curve cno to memory ResB_K6 of Cno
    '               called by K6_File_Read
    ' date  changes
    ' 21.08.2005 K7.1.8 new file/record management for memory results,
    '                   referenced by testmemory stores and ResB_K# &
    '                   remove old method to find an alternate value
    '------------------------------------------------------------------------------------
    '
    Public Sub K6_Curve_Read(ByVal K_file As Boolean, ByVal cno As Integer)
        ' Reads one 2400-byte curve block: 100 bytes into ResB_K6, 100 bytes into ResI_K6, two
        ' 100-byte memos into CRec_K6 and two curves of 500 Int16 samples into PRec_K6. With
        ' K_file True it reads the K-file block at offset 2100, and only when the header's TestNo
        ' is positive. With K_file False it reads block cno of the C-file. Slot cno is marked
        ' invalid first, but the data go into the slot named by the test number stored in the
        ' block.
        Dim FuncNo As Short
        Dim ptemp As String
        Dim dat_start As Integer       ' data pointer P20_..(part 1-3)
        Dim XParNo As Integer, TestCurve As Integer, Pdat As Integer ' Rec 1xProc (Pointer in erster Doppelseite)
        Dim maxlen As Integer          ' immer 500 Datensaetze
        Dim XParMax As Single
        Dim slen As Single
        Dim Item As Short
        '
        ResB_K6(cno).TestNo = 0 ' invalid
        '
        If K_GBL.FailNo <> 0 Then Exit Sub
        '
        Try
            '
            ' get test curve record and actual function-test record
            '
            If K_file = True Then
                ' The K-file's only curve block follows the header and the ten procedures: 100 +
                ' 10 * 200 = 2100.
                dat_start = 2100 ' fixed result file B record
                ' This only decides whether the block is read at all; the test number stored in
                ' the block replaces TestCurve below.
                If Grec_K6.TestNo > 0 Then TestCurve = Grec_K6.TestNo Else Exit Sub ' no valid record
            Else
                ' cno 1 gives offset 0 and cno 3 gives offset 4800.
                dat_start = (cno - 1) * 2400   ' every curve block of the file uses 2400 bytes
            End If ' K_file
            '
            Ifs.Position = dat_start 'first part
            Item = Ir.ReadInt16()
            ' A stored test number of 0 marks an empty block. The method then leaves, having
            ' changed only ResB_K6(cno).TestNo.
            If Item = 0 Then Exit Sub ' invalid testcurve
            ' Every following array write uses this number as its index, so a block stored for
            ' test 7 fills ResB_K6(7), ResI_K6(7), CRec_K6(…, 7) and PRec_K6(…, 7). A negative
            ' number or one above 100 makes the first write raise an exception, which goes to the
            ' Catch.
            TestCurve = Item
            ResB_K6(TestCurve).TestNo = Item
            ResB_K6(TestCurve).SerieNo = Ir.ReadInt16()
            ResB_K6(TestCurve).Proc_No = Ir.ReadInt16()
            ResB_K6(TestCurve).CPointer = Ir.ReadInt16()
            ResB_K6(TestCurve).Resolution = Ir.ReadInt16()
            ResB_K6(TestCurve).Calculation = Ir.ReadInt16()
            ResB_K6(TestCurve).tvSet = Ir.ReadInt16()
            ResB_K6(TestCurve).IEmantissa = Ir.ReadInt16()
            ResB_K6(TestCurve).IEexponent = Ir.ReadInt16()
            ResB_K6(TestCurve).IgnSource = Ir.ReadInt16()
            ResB_K6(TestCurve).XPar = Ir.ReadInt16()
            ResB_K6(TestCurve).Conc = Ir.ReadInt16()
            ResB_K6(TestCurve).ConcType = Ir.ReadInt16()
            ResB_K6(TestCurve).XParMax = Ir.ReadInt16()
            ResB_K6(TestCurve).XParType = Ir.ReadInt16()
            ResB_K6(TestCurve).Evaluation = Ir.ReadInt16()
            ResB_K6(TestCurve).cFilter = Ir.ReadInt16()
            ResB_K6(TestCurve).Pu = Ir.ReadInt16()
            ResB_K6(TestCurve).Tu = Ir.ReadInt16()
            ResB_K6(TestCurve).modified = Ir.ReadInt16()
            ResB_K6(TestCurve).Pex = Ir.ReadInt16()
            ResB_K6(TestCurve).Pm = Ir.ReadInt16()
            ResB_K6(TestCurve).dPdt = Ir.ReadInt16()
            ResB_K6(TestCurve).Pd = Ir.ReadInt16()
            ResB_K6(TestCurve).td = Ir.ReadInt16()
            ResB_K6(TestCurve).tvEff = Ir.ReadInt16()
            ResB_K6(TestCurve).t1 = Ir.ReadInt16()
            ResB_K6(TestCurve).t2 = Ir.ReadInt16()
            ResB_K6(TestCurve).tp = Ir.ReadInt16()
            ResB_K6(TestCurve).tz = Ir.ReadInt16()
            ResB_K6(TestCurve).Pa = Ir.ReadInt16()
            ResB_K6(TestCurve).Pz = Ir.ReadInt16()
            ResB_K6(TestCurve).wpy = Ir.ReadInt16()
            ResB_K6(TestCurve).wpx = Ir.ReadInt16()
            ResB_K6(TestCurve).undef35 = Ir.ReadInt16()
            ResB_K6(TestCurve).undef36 = Ir.ReadInt16()
            ResB_K6(TestCurve).undef37 = Ir.ReadInt16()
            ResB_K6(TestCurve).undef38 = Ir.ReadInt16()
            ResB_K6(TestCurve).Pi = Ir.ReadInt16()
            ResB_K6(TestCurve).undef40 = Ir.ReadInt16()
            ResB_K6(TestCurve).PexFlag = Ir.ReadInt16()
            ResB_K6(TestCurve).PmFlag = Ir.ReadInt16()
            ResB_K6(TestCurve).dPdtFlag = Ir.ReadInt16()
            ResB_K6(TestCurve).PdFlag = Ir.ReadInt16()
            ResB_K6(TestCurve).tdFlag = Ir.ReadInt16()
            ResB_K6(TestCurve).tvEffFlag = Ir.ReadInt16()
            ResB_K6(TestCurve).t1Flag = Ir.ReadInt16()
            ResB_K6(TestCurve).t2Flag = Ir.ReadInt16()
            ResB_K6(TestCurve).PiFlag = Ir.ReadInt16()
            ResB_K6(TestCurve).IEFlag = Ir.ReadInt16() ' notice: 2400 - 1400 -677 = 323
            '     
            '    
            'first part of ResI-record
            Ifs.Position = dat_start + 100
            ' The ResI part starts at block offset 100, directly after the fifty ResB shorts, so
            ' the seek before it matches the position already reached.
            ResI_K6(TestCurve).C1_Pex = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_Pm = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_dPdt = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_Pd = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_td = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_tvEff = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_t1 = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_t2 = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_tp = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_tz = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_Pa = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_Pz = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_Pi = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_undef64 = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_dPdta = Ir.ReadInt16() ' A1
            ResI_K6(TestCurve).C1_wpya = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_wpxa = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_dPdtb = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_wpyb = Ir.ReadInt16()
            ResI_K6(TestCurve).C1_wpxb = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_Pex = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_Pm = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_dPdt = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_Pd = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_td = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_tvEff = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_t1 = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_t2 = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_tp = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_tz = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_Pa = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_Pz = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_Pi = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_undef64 = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_dPdta = Ir.ReadInt16()    ' A2
            ResI_K6(TestCurve).C2_wpya = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_wpxa = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_dPdtb = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_wpyb = Ir.ReadInt16()
            ResI_K6(TestCurve).C2_wpxb = Ir.ReadInt16()
            ResI_K6(TestCurve).O_Ymin = Ir.ReadInt16()
            ResI_K6(TestCurve).O_Ymax = Ir.ReadInt16()
            ResI_K6(TestCurve).O_Xmin = Ir.ReadInt16()
            ResI_K6(TestCurve).O_Xmax = Ir.ReadInt16()
            ResI_K6(TestCurve).P_Ymin = Ir.ReadInt16()
            ResI_K6(TestCurve).P_Ymax = Ir.ReadInt16()
            ResI_K6(TestCurve).P_Xmin = Ir.ReadInt16()
            ResI_K6(TestCurve).P_Xmax = Ir.ReadInt16()
            ResI_K6(TestCurve).undef99 = Ir.ReadInt16()
            ResI_K6(TestCurve).Revision = Ir.ReadInt16() ' = byte II of dat_start = 399
            '
            Ifs.Position = dat_start + 200
            ' Memo for curve 1 at block offset 200 and memo for curve 2 at offset 300, 100 bytes
            ' each.
            CRec_K6(0, TestCurve) = Read_String(100) ' set C1 memo
            ptemp = Mid(CRec_K6(0, TestCurve), 61, 20) '  serielCom in debug-var
            Ifs.Position = dat_start + 300
            CRec_K6(1, TestCurve) = Read_String(100) ' set C2 memo
            '
            Ifs.Position = dat_start + 400
            ' Curve 1 samples lie at block offsets 400 to 1399 and curve 2 samples at 1400 to
            ' 2399, filling sample indexes 1 to 500; the block ends exactly at 2400.
            For i As Integer = 1 To 500
                PRec_K6(0, TestCurve, i).pressure = Ir.ReadInt16()
            Next
            Ifs.Position = dat_start + 1400
            For i As Integer = 1 To 500
                PRec_K6(1, TestCurve, i).pressure = Ir.ReadInt16()
            Next
            ' set manual XParType and Max
            If ResI_K6(TestCurve).Revision <> 1 Then ResB_K6(TestCurve).TestNo = 0 ' invalid block + 3.5Kbyte unused 
            ' At this point a block whose Revision is not 1 has had its TestNo reset to 0, but its
            ' data stay in the arrays.
            If K_file = True Then FuncNo = ResB_K6(TestCurve).TestNo
            ' XParType values below 2 are replaced by type 2 with an XParMax of 21. K6_Test_Read
            ' applies the same replacement to the test records.
            If ResB_K6(TestCurve).XParType < 2 Then ' cxIginition source = time-test
                ResB_K6(TestCurve).XParType = 2 ' % fixed
                ResB_K6(TestCurve).XParMax = 21 '2 1/2 of the 500 pressure values of a test
                ptemp = "  O2    %    "
            End If
            ' Item is at least 1 here, because 0 left the method earlier and a negative number
            ' failed at the first array write. CPointer therefore ends up as the block's own test
            ' number.
            If Item > 0 Then ResB_K6(TestCurve).CPointer = Item

        Catch e As Exception
            ' The exception is reported and not rethrown. The slot may then be partly filled.
            FailNo = Err.Number ' save Error-number for a short time
            MsgBox("Unexpected error " & ControlChars.CrLf & ControlChars.CrLf & e.Message, _
                MsgBoxStyle.Exclamation, "K6_Curve")
        End Try
    End Sub

    '
    '------------------------------------------------------------------------------------
    ' Procedure : K6_AllTests_Read
    '       Read all tested values (100 * 1) from K6-file 4600, index = test index
    ' Date : 14.06.2003
    ' Rev. : 7.1.8 - 3.6.5.
    ' Repl. : K_TESTS.K_TEST_MOVE
    '------------------------------------------------------------------------------------
    '
    Public Sub K6_AllTests_Read()
        ' Clears the test slots and the K_GBL.Bindex table, then reads Grec_K6.TestCnt consecutive
        ' test records into Test_K6(1), Test_K6(2) and so on.
        Dim test_index As Integer, loop_index As Integer
        '
        If K_GBL.FailNo <> 0 Then Exit Sub
        '
        ' initialize Bindex
        '
        For test_index = 1 To 100
            ' Only TestNo and Proc_No are cleared; the other fields of a slot keep their values
            ' until a record is read into it.
            Test_K6(test_index).TestNo = 0
            Test_K6(test_index).Proc_No = 0
            K_GBL.Bindex(test_index) = 0
        Next
        '
        ' read only as many records as existing
        '
        test_index = 1
        ' A TestCnt of 0 or less reads nothing. The loop stops early once K_GBL.FailNo turns
        ' positive. A count above what the file holds is cut short by the length check in
        ' K6_Test_Read, which returns without reading.
        If Grec_K6.TestCnt > 0 Then
            For loop_index = 1 To Grec_K6.TestCnt
                K6_Test_Read(loop_index, test_index)
                If K_GBL.FailNo > 0 Then Exit For
                ' test_index advances together with loop_index, so record n always lands in slot
                ' n.
                test_index += 1
            Next
        End If

    End Sub

    '
    '------------------------------------------------------------------------------------
    ' Procedure : K6_Test_Read
    ' Read tested value of Test(Index)
    ' A    B
    ' 1    1
    ' 2    2
    ' 3    3
    ' 4    4
    ' ..   ..
    ' 100  100
    '
    '------------------------------------------------------------------------------------
    '
    Public Sub K6_Test_Read(ByVal set_index As Integer, ByVal test_index As Integer)
        ' read the value set_index to test_index
        Dim startpos As Integer

        ' Reads the 100-byte test record number set_index into Test_K6(test_index); both indexes
        ' are 1-based.
        If K_GBL.FailNo <> 0 Then Exit Sub

        Try
            ' Record n starts at 4500 + 100 * (n - 1): record 1 at 4500 and record 100 at 14400.
            startpos = 4500 + 100 * (set_index - 1)
            ' A record that would run past the end of the file is skipped silently, and the slot
            ' stays as K6_AllTests_Read left it. In a 4750-byte file record 2 (start 4600) is
            ' read, but record 3 (start 4700) is skipped because 4700 > 4650.
            If startpos > Ifs.Length - 100 Then Exit Sub ' as is possible

            Ifs.Position = startpos
            ' Forty Int16 values, record bytes 0 to 79, in T6_Record order.
            Test_K6(test_index).TestNo = Ir.ReadInt16()
            Test_K6(test_index).SerieNo = Ir.ReadInt16()
            Test_K6(test_index).Proc_No = Ir.ReadInt16()
            Test_K6(test_index).CPointer = Ir.ReadInt16()
            Test_K6(test_index).Resolution = Ir.ReadInt16()
            Test_K6(test_index).Calculation = Ir.ReadInt16()
            Test_K6(test_index).tvSet = Ir.ReadInt16()
            Test_K6(test_index).IEmantissa = Ir.ReadInt16()
            Test_K6(test_index).IEexponent = Ir.ReadInt16()
            Test_K6(test_index).IgnSource = Ir.ReadInt16()
            Test_K6(test_index).XPar = Ir.ReadInt16()
            Test_K6(test_index).Conc = Ir.ReadInt16()
            Test_K6(test_index).ConcType = Ir.ReadInt16()
            Test_K6(test_index).XParMax = Ir.ReadInt16()
            Test_K6(test_index).XParType = Ir.ReadInt16()
            Test_K6(test_index).Evaluation = Ir.ReadInt16()
            Test_K6(test_index).cFilter = Ir.ReadInt16()
            Test_K6(test_index).Pu = Ir.ReadInt16()
            Test_K6(test_index).Tu = Ir.ReadInt16()
            Test_K6(test_index).modified = Ir.ReadInt16()
            Test_K6(test_index).Pex = Ir.ReadInt16()
            Test_K6(test_index).Pm = Ir.ReadInt16()
            Test_K6(test_index).dPdt = Ir.ReadInt16()
            Test_K6(test_index).Pd = Ir.ReadInt16()
            Test_K6(test_index).td = Ir.ReadInt16()
            Test_K6(test_index).tvEff = Ir.ReadInt16()
            Test_K6(test_index).t1 = Ir.ReadInt16()
            Test_K6(test_index).t2 = Ir.ReadInt16()
            Test_K6(test_index).Pi = Ir.ReadInt16()
            Test_K6(test_index).Kmax = Ir.ReadInt16()
            Test_K6(test_index).PexFlag = Ir.ReadInt16()
            Test_K6(test_index).PmFlag = Ir.ReadInt16()
            Test_K6(test_index).dPdtFlag = Ir.ReadInt16()
            Test_K6(test_index).PdFlag = Ir.ReadInt16()
            Test_K6(test_index).tdFlag = Ir.ReadInt16()
            Test_K6(test_index).tvEffFlag = Ir.ReadInt16()
            Test_K6(test_index).t1Flag = Ir.ReadInt16()
            Test_K6(test_index).t2Flag = Ir.ReadInt16()
            Test_K6(test_index).PiFlag = Ir.ReadInt16()
            Test_K6(test_index).IEFlag = Ir.ReadInt16()
            ' The 20-byte comment fills record bytes 80 to 99, completing the record.
            Test_K6(test_index).Comment = Read_String(20)
            '
            ' set manual XParType and XParMax from file version 152
            If Test_K6(test_index).XParType < 2 Then ' cxIginition source = time-test
                ' Same replacement as in K6_Curve_Read: types below 2 become 2 with XParMax 21.
                ' After the /10 scaling in K6_Upgrade, that XParMax becomes 2.1.
                Test_K6(test_index).XParType = 2 ' % fixed
                Test_K6(test_index).XParMax = 21 '2 1/2 of the 500 pressure values of a test
            End If
        Catch e As Exception
            FailNo = Err.Number ' save Error-number for a short time
            MsgBox("Unexpected error " & ControlChars.CrLf & ControlChars.CrLf & e.Message, _
                MsgBoxStyle.Exclamation, "K6_Test")
        End Try
    End Sub

    '------------------------------------------------------------------------------------
    ' Procedure : K6_Upgrade(myPathFile)
    ' to be executed after the K6-file has been read
    '   - read K_FILE6-variables and migrate them to K7-variables
    '   - resets the validate file values
    '   - procedure types decided by the procedure names
    ' Date : 14.06.2003 formerly K6_memory_upgrade()
    ' Date : 21.08.2005 K7.1.8 new file/record management for memory results
    ' Rev. : 3.6.4.
    '------------------------------------------------------------------------------------
    '
    Public Sub K6_Upgrade(ByVal myPathFile As String)
        ' Converts the K6 data held in Grec_K6, Fshort_K6, Fstring_K6, Test_K6, ResB_K6, ResI_K6
        ' and PRec_K6 into the program's current globals, so it has to run after every read in
        ' K6_File_Read. It marks the result as a locked upgrade that is not yet saved or modified.
        ' It fills Kinfo from the file name and procedure strings, sets each Kproc entry from its
        ' procedure record and derives its type from the name. It then copies each test into
        ' Ktests, applying the scale factors.
        Dim pp As String, po As Boolean
        Dim i As Integer, bs As Single
        Dim p As String, Puff As String, myProc As String, cm As String
        Dim No As Short, Rev As Single, last_tested_by As String
        ' Only the file name without its directory is used, both for the date and for Kinfo.
        Dim myFile As String = System.IO.Path.GetFileName(myPathFile)

        Kglobal.FileVersion = 7000
        Kglobal.is_upgrade = True ' K6-file upgrade has to be done and saved
        ' The creation date comes from the digits of the file name; for a name that does not match
        ' the K plus six digits pattern, K6_Date returns the current date and time.
        Kglobal.init_date = K6_Date(myFile) ' must be fixed in Save menu !
        Kglobal.saved_as = False  ' new file means saved_as is undone
        Kglobal.modified = False ' new file means modified is undone
        ' The file starts locked. Only the flag checked near the end can clear this, and after
        ' that a vessel mismatch locks it again.
        Kglobal.locked = True ' protect file content
        Kglobal.with_audit = False ' calculated in Audit handling
        Kglobal.last_audit = 0

        ' A lot of standard setting for all files and changed from file to file

        Kequipm.Sensor = Grec_K6.Sensor     ' global value for actual sensor
        Kequipm.Vessel = Grec_K6.Vessel     ' force to known VesselType
        Kglobal.TestCnt = Grec_K6.TestCnt
        ' Proc_No is 1-based in the file. Proc_No 4 gives index 3, while Proc_No 0 and any value
        ' above 10 both give 1.
        fs = Grec_K6.Proc_No - 1 ' last used setting done after read procedures
        If fs < 0 Then fs = 1
        If fs > 9 Then fs = 1    ' change to a active function or procedure
        Kglobal.Proc_act = fs

        ' firm
        Kproduct = Grec_K6.ProdName
        ' change to Kinfo
        Kinfo(1) = myFile ' file_name

        ' taken from last procedure record file set
        Kinfo(2) = myFile ' assume last user & file
        ' old tested_by is String*20
        oldfile_Plant = "" ' concatenate all used pt-values for last_user


        ' The tested_by strings of procedures 0 to 4 are joined without separators into Kinfo(3),
        ' skipping blank ones. Read_String has already trimmed each value, so AB and CD give ABCD.
        If Fstring_K6(0).tested_by.Trim.Length > 0 Then oldfile_Plant &= Fstring_K6(0).tested_by
        If Fstring_K6(1).tested_by.Trim.Length > 0 Then oldfile_Plant &= Fstring_K6(1).tested_by
        If Fstring_K6(2).tested_by.Trim.Length > 0 Then oldfile_Plant &= Fstring_K6(2).tested_by
        If Fstring_K6(3).tested_by.Trim.Length > 0 Then oldfile_Plant &= Fstring_K6(3).tested_by
        If Fstring_K6(4).tested_by.Trim.Length > 0 Then oldfile_Plant &= Fstring_K6(4).tested_by
        Kinfo(3) = oldfile_Plant
        ' 29.5.06 lock a file which is opened at any location different to the actual
        ' similar code in K_FILE.K7_File_Read
        If Not Kglobal.locked And Kequipm.Vessel <> K_USER.Vessel Then
            ' protected all other not accessible by User-Setting
            If commState <> 0 Then Kglobal.locked = True
        End If
        ' The same joining, for procedures 5 to 9, goes into Kinfo(4).
        oldfile_Site = "" ' concatenate all used pt-values for last_site
        If Fstring_K6(5).tested_by.Trim.Length > 0 Then oldfile_Site &= Fstring_K6(5).tested_by
        If Fstring_K6(6).tested_by.Trim.Length > 0 Then oldfile_Site &= Fstring_K6(6).tested_by
        If Fstring_K6(7).tested_by.Trim.Length > 0 Then oldfile_Site &= Fstring_K6(7).tested_by
        If Fstring_K6(8).tested_by.Trim.Length > 0 Then oldfile_Site &= Fstring_K6(8).tested_by
        If Fstring_K6(9).tested_by.Trim.Length > 0 Then oldfile_Site &= Fstring_K6(9).tested_by
        Kinfo(4) = oldfile_Site ' file_user

        ' destroy old commment
        Kinfo(5) = Fstring_K6(0).Info ' obsolete Info-text
        ' Together with the line above, the Info texts of procedures 0 to 4 go one each into
        ' Kinfo(5) to Kinfo(9), copied even when blank.
        Kinfo(6) = Fstring_K6(1).Info
        Kinfo(7) = Fstring_K6(2).Info
        Kinfo(8) = Fstring_K6(3).Info
        Kinfo(9) = Fstring_K6(4).Info
        ' any more than 5 old info done
        pp = ""
        ' The Info texts of procedures 5 to 9 are collected into one text, each non-blank one
        ' followed by CrLf, and passed to Comment_to_Kinfo. If all five are blank, pp stays empty.
        If Fstring_K6(5).Info.Trim.Length > 0 Then pp &= Fstring_K6(5).Info & ControlChars.CrLf
        If Fstring_K6(6).Info.Trim.Length > 0 Then pp &= Fstring_K6(6).Info & ControlChars.CrLf
        If Fstring_K6(7).Info.Trim.Length > 0 Then pp &= Fstring_K6(7).Info & ControlChars.CrLf
        If Fstring_K6(8).Info.Trim.Length > 0 Then pp &= Fstring_K6(8).Info & ControlChars.CrLf
        If Fstring_K6(9).Info.Trim.Length > 0 Then pp &= Fstring_K6(9).Info & ControlChars.CrLf
        Comment_to_Kinfo(pp)

        ProcFile_Default()  ' reset any PROCnnn file to the default settings
        '
        ' correct all functions by Name-Text and decide by NI-Check
        ' similar code in K_MAIN.Proc_stop
        '
        For i = 0 To 9
            ' The type is found by plain substring tests on the upper-cased name, checked in
            ' order, and the first match wins. GAS TEST gives 0 because TEST is checked first, and
            ' GAS LOC gives 230 before the plain LOC rule is reached. A word such as BLOCK also
            ' matches LOC. A name that matches nothing gets 100.
            pp = Fstring_K6(i).Name.ToUpperInvariant

            If pp.Contains("TEST") Or pp.Contains("CHECK") Then
                Kproc(i).Ptype = 0 ' test
            ElseIf pp.Contains("INDICES") Or pp.Contains("KENNZ") Then
                Kproc(i).Ptype = 100 ' indices
            ElseIf pp.Contains("GAS") And pp.Contains("LOC") Then
                Kproc(i).Ptype = 230 ' gas LOC
            ElseIf pp.Contains("GAS") And pp.Contains("SGK") Then
                Kproc(i).Ptype = 230
            ElseIf pp.Contains("GAS") And pp.Contains("LEL") Then
                Kproc(i).Ptype = 220 ' gas LEL
            ElseIf pp.Contains("GAS") And pp.Contains("UEG") Then
                Kproc(i).Ptype = 220
            ElseIf pp.Contains("GAS") Then
                Kproc(i).Ptype = 200 ' gas
            ElseIf pp.Contains("HYBRID") Then
                Kproc(i).Ptype = 300 ' hybrid
            ElseIf pp.Contains("EXPLOSIBILITY") Then
                Kproc(i).Ptype = 500 ' explosibility
            ElseIf pp.Contains("EXPLOSIONSFÄHIG") Then
                Kproc(i).Ptype = 500
            ElseIf pp.Contains("MIE") And pp.Contains("DETERM") Then
                Kproc(i).Ptype = 510 ' MIE determination
            ElseIf pp.Contains("MZE") And pp.Contains("BESTIM") Then
                Kproc(i).Ptype = 510
            ElseIf pp.Contains("MIE") And pp.Contains("ESTIM") Then
                Kproc(i).Ptype = 520 ' MIE estimation
            ElseIf pp.Contains("MZE") And pp.Contains("ABSCH") Then
                Kproc(i).Ptype = 520
            ElseIf pp.Contains("MIE") And pp.Contains("EXTRA") Then
                Kproc(i).Ptype = 530 ' MIE extrapolation
            ElseIf pp.Contains("MZE") And pp.Contains("EXTRA") Then
                Kproc(i).Ptype = 530
            ElseIf pp.Contains("LOC") Then
                Kproc(i).Ptype = 130 ' LOC
            ElseIf pp.Contains("SGK") Then
                Kproc(i).Ptype = 130
            ElseIf pp.Contains("LEL") Then
                Kproc(i).Ptype = 120 ' LEL
            ElseIf pp.Contains("UEG") Then
                Kproc(i).Ptype = 120
            Else
                Kproc(i).Ptype = 100
            End If

            ' All six display flags are cleared and then set by type. Type 100 shows Pmax, dP/dt,
            ' Kmax and t1min; types 200, 300 and 500 show the first three; 120 and 220 show LEL;
            ' 130 and 230 show LOC. Types 0 and 510 to 530 show none.
            Kproc(i).show_Pmax = False
            Kproc(i).show_dPdt = False
            Kproc(i).show_Kmax = False
            Kproc(i).show_LEL = False
            Kproc(i).show_LOC = False
            Kproc(i).show_t1min = False
            Select Case Kproc(i).Ptype
                Case 100
                    Kproc(i).show_Pmax = True
                    Kproc(i).show_dPdt = True
                    Kproc(i).show_Kmax = True
                    Kproc(i).show_t1min = True
                Case 200, 300, 500 'gas, hybrid, explosibility
                    Kproc(i).show_Pmax = True
                    Kproc(i).show_dPdt = True
                    Kproc(i).show_Kmax = True
                Case 120, 220
                    Kproc(i).show_LEL = True
                Case 130, 230
                    Kproc(i).show_LOC = True
            End Select


            '
            ' Added a lot defaults to K_FILE.Kproc_records
            po = True 'default display Pex and Pm
            ' Pex/Pmax not changed after upgrade 
            ' translate old IE to IgnSource and IE to and add to Kproc_Record
            Kproc(i).IE = Get_IE_old(Fshort_K6(i).IEmantissa, Fshort_K6(i).IEexponent)
            ' The NI limits depend on Kequipm.Vessel taken from the file header. Vessel 0 picks
            ' them by IE: IE 50 gives 0.1/0.1, IE 1000 gives 0.5/0.2 and IE 5000 gives 2.0/0.4.
            ' Every other vessel gets 0.3/0.3.
            If Kequipm.Vessel = 0 Then
                ' set Pex_Ni and Pm_Ni
                bs = Kproc(i).IE
                Select Case bs
                    Case Is < 100
                        Kproc(i).Pex_NI = 0.1
                        Kproc(i).Pm_NI = 0.1
                    Case Is <= 2000
                        Kproc(i).Pex_NI = 0.5
                        Kproc(i).Pm_NI = 0.2
                    Case Else
                        Kproc(i).Pex_NI = 2.0
                        Kproc(i).Pm_NI = 0.4
                End Select
            Else
                ' set Pex_Ni and Pm_Ni standard for the other vessels
                Kproc(i).Pex_NI = 0.3 ' V7.18
                Kproc(i).Pm_NI = 0.3 ' V7.18
            End If

            ' The test count per procedure comes from the header's Funct array, not from the
            ' procedure record.
            Kproc(i).TestCnt = Grec_K6.Funct(i)  ' use global value
            Kproc(i).TestAct = Fshort_K6(i).TestAct
            Kproc(i).SerieAct = Fshort_K6(i).SerieAct
            Kproc(i).tvSet = Fshort_K6(i).tvSet
            Kproc(i).IgnSource = Fshort_K6(i).IgnSource
            Kproc(i).XPar = Fshort_K6(i).XPar ' relative humidy
            Kproc(i).Conc = Fshort_K6(i).Conc
            Kproc(i).ConcType = Fshort_K6(i).ConcType
            Kproc(i).XParMax = Fshort_K6(i).XParMax
            Kproc(i).XParType = Fshort_K6(i).XParType
            Kproc(i).cFilter = Fshort_K6(i).cFilter
            Kproc(i).Pu = Fshort_K6(i).Pu
            Kproc(i).Tu = Fshort_K6(i).Tu
            ' modified becomes True when the stored value is 0 and False for any other value.
            Kproc(i).modified = (Fshort_K6(i).modified = 0)  ' save shortcut for record modified by user
            Kproc(i).Interpolation = Fshort_K6(i).Interpolation
            Kproc(i).Pic1_X = Fshort_K6(i).Pic1_X
            Kproc(i).Pic1_Y = Fshort_K6(i).Pic1_Y
            Kproc(i).Pic2_X = Fshort_K6(i).Pic2_X
            Kproc(i).Pic2_Y = Fshort_K6(i).Pic2_Y

            ' The stored colours are QBColor indexes. Each index is turned into an OLE colour,
            ' then into a Color, and stored as an ARGB integer. QBColor accepts only 0 to 15 and
            ' raises an error for any other value.
            Kproc(i).SCol = System.Drawing.ColorTranslator.FromOle(QBColor(Fshort_K6(i).SCol)).ToArgb()
            Kproc(i).MCol = System.Drawing.ColorTranslator.FromOle(QBColor(Fshort_K6(i).MCol)).ToArgb()
            Kproc(i).XCol = System.Drawing.ColorTranslator.FromOle(QBColor(Fshort_K6(i).XCol)).ToArgb()


            Kproc(i).Name = Fstring_K6(i).Name
            ' XParName holds name and unit side by side: characters 1 to 5 become XParName and
            ' characters 6 to 10 become XParUnit. If the trimmed value is shorter than 6
            ' characters, the unit is empty.
            Kproc(i).XParName = Mid(Fstring_K6(i).XParName, 1, 5)
            Kproc(i).XParUnit = Mid(Fstring_K6(i).XParName, 6, 5)
            ' set inert gas for NOx explicit
            If Kproc(i).Ptype = 130 Or Kproc(i).Ptype = 230 Then ' als function loc or soll_gas_loc
                Kproc(i).Inertgas = "Nitrogen"
            Else
                Kproc(i).Inertgas = "" ' reset inert gas to non
            End If
            '
        Next i

        ' 17.8.07 reset invalid tests
        For i = 1 To 100
            ' Invalidates all 100 tests again, so tests beyond TestCnt stay invalid after the copy
            ' below.
            Ktests(i).valid = False
            Ktests(i).with_curve = False
        Next i

        ' upgrade BETA in upgrade GLOBAL as test data values and results rmg-files
        If Grec_K6.TestCnt > 0 Then
            ' Test i takes its values from Test_K6(i) and its curve data from ResB_K6(i),
            ' ResI_K6(i) and PRec_K6(…, i). Those curve slots were filled by the test number
            ' stored in each curve block.
            For i = 1 To Grec_K6.TestCnt
                ' New DateTime is DateTime.MinValue, because the K6 test record has no date field.
                Ktests(i).test_date = New DateTime  ' replaced date value
                Ktests(i).user_index = 0
                ' valid follows the stored test number; 0 marks an empty record.
                Ktests(i).valid = (Test_K6(i).TestNo > 0)

                ' core data to Test-Variable
                Ktests(i).SerieNo = Test_K6(i).SerieNo
                ' The procedure number changes from 1-based to the 0-based Kproc index, so 3
                ' becomes 2.
                Ktests(i).Proc_No = Test_K6(i).Proc_No - 1
                ' A test counts as having a curve when its CPointer is positive. Later in this
                ' loop, if no C-file was found, every test before the last loses the flag again,
                ' because the K-file alone holds just one curve block.
                Ktests(i).with_curve = (Test_K6(i).CPointer > 0) ' used by K7_Save_B_Record end value <>0
                ' Test-variable core data
                Ktests(i).Resolution = Test_K6(i).Resolution
                ' Calculation becomes a Boolean: any positive stored value gives True.
                Ktests(i).Calculation = (Test_K6(i).Calculation > 0)
                Ktests(i).tvSet = Test_K6(i).tvSet
                ' convert old IE to IE & IgnSource
                Ktests(i).IE = Get_IE_old(Test_K6(i).IEmantissa, Test_K6(i).IEexponent)
                Ktests(i).IgnSource = Test_K6(i).IgnSource
                Ktests(i).ConcType = Test_K6(i).ConcType
                ' ConcType 0 keeps the integer as it is; any other type stores tenths, so 125
                ' becomes 12.5.
                If Ktests(i).ConcType = 0 Then
                    Ktests(i).Conc = Test_K6(i).Conc
                Else
                    Ktests(i).Conc = Test_K6(i).Conc / 10
                End If

                ' xvalues now as single and in storage order
                Ktests(i).XPar = (Test_K6(i).XPar / 10) ' value x10 1/10 or %
                ' XPar and XParMax are stored times 10, so 215 becomes 21.5 and the replacement
                ' value 21 becomes 2.1.
                Ktests(i).XParMax = (Test_K6(i).XParMax / 10) ' value x10 1/10 or %
                Ktests(i).XParType = Test_K6(i).XParType
                Ktests(i).Evaluation = Test_K6(i).Evaluation
                Ktests(i).cFilter = Test_K6(i).cFilter
                Ktests(i).Pu = Test_K6(i).Pu
                Ktests(i).Tu = Test_K6(i).Tu
                Ktests(i).modified = (Test_K6(i).modified = 0)
                Ktests(i).comment = Test_K6(i).Comment

                'PressurePara Test-variable
                Ktests(i).Pex = Test_K6(i).Pex / 100
                ' Pressures are stored in hundredths, so 725 becomes 7.25. dPdt, td, tvEff, t1 and
                ' t2 are copied unscaled.
                Ktests(i).Pm = Test_K6(i).Pm / 100
                Ktests(i).dPdt = Test_K6(i).dPdt
                Ktests(i).Pd = Test_K6(i).Pd / 100
                Ktests(i).td = Test_K6(i).td
                Ktests(i).tvEff = Test_K6(i).tvEff
                Ktests(i).t1 = Test_K6(i).t1
                Ktests(i).t2 = Test_K6(i).t2
                ' tp, tz, Pa, Pz, wpy and wpx exist only in the curve block, so they come from
                ' ResB_K6(i). Times and wpx are divided by 5, so 250 becomes 50; Pa, Pz and wpy
                ' are divided by 100.
                Ktests(i).tp = ResB_K6(i).tp / 5
                Ktests(i).tz = ResB_K6(i).tz / 5
                Ktests(i).Pa = ResB_K6(i).Pa / 100
                Ktests(i).Pz = ResB_K6(i).Pz / 100
                Ktests(i).wpy = ResB_K6(i).wpy / 100
                Ktests(i).wpx = ResB_K6(i).wpx / 5
                Ktests(i).Pi = Test_K6(i).Pi / 100
                ' Flag Test-variables
                Ktests(i).PexFlag = Test_K6(i).PexFlag
                ' The flags are copied unchanged.
                Ktests(i).PmFlag = Test_K6(i).PmFlag
                Ktests(i).dPdtFlag = Test_K6(i).dPdtFlag
                Ktests(i).PdFlag = Test_K6(i).PdFlag
                Ktests(i).tdFlag = Test_K6(i).tdFlag
                Ktests(i).tvEffFlag = Test_K6(i).tvEffFlag
                Ktests(i).t1Flag = Test_K6(i).t1Flag
                Ktests(i).t2Flag = Test_K6(i).t2Flag
                Ktests(i).PiFlag = Test_K6(i).PiFlag
                Ktests(i).IEFlag = Test_K6(i).IEFlag

                ' every test value of K6-timetests only 1 record in K7

                '
                'curve1 variables
                '
                Ktests(i).C1_Pex = ResI_K6(i).C1_Pex / 100
                ' Curve results use the same factors: pressures and wpy values are divided by 100,
                ' times and wpx values by 5, and the dP/dt values are not scaled.
                Ktests(i).C1_Pm = ResI_K6(i).C1_Pm / 100
                Ktests(i).C1_dPdt = ResI_K6(i).C1_dPdt
                Ktests(i).C1_Pd = ResI_K6(i).C1_Pd / 100
                Ktests(i).C1_td = ResI_K6(i).C1_td / 5
                Ktests(i).C1_tvEff = ResI_K6(i).C1_tvEff / 5
                Ktests(i).C1_t1 = ResI_K6(i).C1_t1 / 5
                Ktests(i).C1_t2 = ResI_K6(i).C1_t2 / 5
                Ktests(i).C1_tp = ResI_K6(i).C1_tp / 5
                Ktests(i).C1_tz = ResI_K6(i).C1_tz / 5
                Ktests(i).C1_Pa = ResI_K6(i).C1_Pa / 100
                Ktests(i).C1_Pz = ResI_K6(i).C1_Pz / 100
                Ktests(i).C1_Pi = ResI_K6(i).C1_Pi / 100
                Ktests(i).C1_dPdta = ResI_K6(i).C1_dPdta
                Ktests(i).C1_wpya = ResI_K6(i).C1_wpya / 100
                Ktests(i).C1_wpxa = ResI_K6(i).C1_wpxa / 5
                Ktests(i).C1_dPdtb = ResI_K6(i).C1_dPdtb
                Ktests(i).C1_wpyb = ResI_K6(i).C1_wpyb / 100
                Ktests(i).C1_wpxb = ResI_K6(i).C1_wpxb / 5
                '
                'curve2 variables
                '
                Ktests(i).C2_Pex = ResI_K6(i).C2_Pex / 100
                Ktests(i).C2_Pm = ResI_K6(i).C2_Pm / 100
                Ktests(i).C2_dPdt = ResI_K6(i).C2_dPdt
                Ktests(i).C2_Pd = ResI_K6(i).C2_Pd / 100
                Ktests(i).C2_td = ResI_K6(i).C2_td / 5
                Ktests(i).C2_tvEff = ResI_K6(i).C2_tvEff / 5
                Ktests(i).C2_t1 = ResI_K6(i).C2_t1 / 5
                Ktests(i).C2_t2 = ResI_K6(i).C2_t2 / 5
                Ktests(i).C2_tp = ResI_K6(i).C2_tp / 5
                Ktests(i).C2_tz = ResI_K6(i).C2_tz / 5
                Ktests(i).C2_Pa = ResI_K6(i).C2_Pa / 100
                Ktests(i).C2_Pz = ResI_K6(i).C2_Pz / 100
                Ktests(i).C2_Pi = ResI_K6(i).C2_Pi / 100
                Ktests(i).C2_dPdta = ResI_K6(i).C2_dPdta
                Ktests(i).C2_wpya = ResI_K6(i).C2_wpya / 100
                Ktests(i).C2_wpxa = ResI_K6(i).C2_wpxa / 5
                Ktests(i).C2_dPdtb = ResI_K6(i).C2_dPdtb
                Ktests(i).C2_wpyb = ResI_K6(i).C2_wpyb / 100
                Ktests(i).C2_wpxb = ResI_K6(i).C2_wpxb / 5
                'Scale & X-Pos. Curve variables 
                '
                Ktests(i).O_Ymin = ResI_K6(i).O_Ymin / 100
                ' Axis limits: Y limits are divided by 100 and X limits by 5, matching the
                ' pressure and time factors above.
                Ktests(i).O_Ymax = ResI_K6(i).O_Ymax / 100
                Ktests(i).O_Xmin = ResI_K6(i).O_Xmin / 5
                Ktests(i).O_Xmax = ResI_K6(i).O_Xmax / 5
                Ktests(i).P_Ymin = ResI_K6(i).P_Ymin / 100
                Ktests(i).P_Ymax = ResI_K6(i).P_Ymax / 100
                Ktests(i).P_Xmin = ResI_K6(i).P_Xmin / 5
                Ktests(i).P_Xmax = ResI_K6(i).P_Xmax / 5
                '
                For j As Integer = 1 To 500
                    ' Copies both 500-sample curves unchanged, indexes 1 to 500.
                    Ktests(i).pressure_1(j) = PRec_K6(0, i, j).pressure
                    Ktests(i).pressure_2(j) = PRec_K6(1, i, j).pressure  ' not soft and shift for alternate pressure-n
                Next j
                ' only one test still with curve necessary
                If Not K_GBL.K6_with_curve And i < Grec_K6.TestCnt Then Ktests(i).with_curve = False
            Next i
        End If

        ' set User Audit = False
        For i = 1 To 9
            ' Audit is cleared for users 1 to 9.
            Kuser(i).audit = False
        Next

        ' When this flag is set, the lock set at the start is cleared for every upgraded file. The
        ' vessel check below can still lock the file again.
        If BelnonorAG Then Kglobal.locked = False ' do not lock any file to avoid collisions

        ' A file whose vessel differs from K_USER.Vessel ends up locked. With equal vessels the
        ' lock stays as set above.
        If Not Kglobal.locked And Kequipm.Vessel <> K_USER.Vessel Then
            ' protected all other not accessible by User-Setting
            Kglobal.locked = True
        End If

    End Sub

    '
    '------------------------------------------------------------------------------------
    ' Procedure : K6_Date command for TELTEFEN6 compatibility
    ' expected string is KYYMMDD or KMMDDYY for K-file numbers
    '------------------------------------------------------------------------------------
    '
    Public Function K6_Date(ByVal filename As String) As Date
        ' Returns the current date and time unless the name is an uppercase K followed by six
        ' digits that form an accepted date.
        Dim mydate As Date = Now()
        Dim myYear As Integer, myMonth As Integer, myDay As Integer
        Dim dtemp As Date

        ' The first check is case-sensitive, so a name starting with a lowercase k returns the
        ' current time.
        If filename(0) <> "K" Then Return mydate ' no K-file name

        ' begin validate filename: six digits after the "K"
        If Not Char.IsNumber(filename, 1) Then Return mydate
        ' Each of characters 1 to 6 must be numeric; the first one that is not returns the current
        ' time.
        If Not Char.IsNumber(filename, 2) Then Return mydate
        If Not Char.IsNumber(filename, 3) Then Return mydate
        If Not Char.IsNumber(filename, 4) Then Return mydate
        If Not Char.IsNumber(filename, 5) Then Return mydate
        If Not Char.IsNumber(filename, 6) Then Return mydate
        ' end validate filename

        myYear = CInt(filename.Substring(1, 2))
        ' The digits are read first as YYMMDD; a day above 31 can only come from the other order,
        ' so they are then re-read as MMDDYY. Digits 050612 give year 5, month 6 and day 12.
        ' Digits 061299 give day 99 and are re-read as month 6, day 12 and year 99.
        myMonth = CInt(filename.Substring(3, 2))
        myDay = CInt(filename.Substring(5, 2))
        If myDay > 31 Then
            myMonth = CInt(filename.Substring(1, 2))
            myDay = CInt(filename.Substring(3, 2))
            myYear = CInt(filename.Substring(5, 2))
        End If
        ' Two-digit years below 60 become 20xx and the others 19xx, so 5 gives 2005, 99 gives
        ' 1999, and 70 gives 1970, which then fails the 1980 lower bound.
        If myYear < 60 Then myYear += 2000 Else myYear += 1900 ' expand 20xx 19xx
        ' Any part out of range leaves the current date and time as the result.
        If myYear >= 1980 And myYear <= 2050 And _
           myMonth <= 12 And myMonth >= 1 And _
           myDay <= 31 And myDay >= 1 Then ' valid data for date

            dtemp = New DateTime(myYear, myMonth, myDay)
            ' Only the date part is kept, with the time set to midnight.
            mydate = dtemp.Date
        End If

        Return mydate
    End Function

#Region " function Read_String(), Write_String() defined 5.2.2005"
    '
    '------------------------------------------------------------------------------------
    ' Function Read_String(maxlen) Read_String retrieves a fixed length String from the
    ' previously opened file. Maxlen is the length of the String to retrieve.
    '------------------------------------------------------------------------------------
    '
    Private Function Read_String(ByVal maxlen As Integer) As String
        ' Reads exactly maxlen bytes from Ir at the current position and turns each byte into a
        ' character with Chr. Returns the text with leading and trailing spaces removed; the
        ' stream advances by maxlen bytes.
        Dim j As Integer ' counter
        Dim temp As String = ""
        Dim Bytes(maxlen) As Byte
        Dim Achar As Char
        Dim pos As Integer
        Dim Value As String = ""
        ' Only read if no prior error
        If K_GBL.FailNo <> 0 Then Return Value

        ' Read in Bytes
        Try
            ' If the stream ends early, ReadBytes returns fewer bytes and the indexing in the loop
            ' fails. The Catch then shows a message and the empty Value is returned.
            Bytes = Ir.ReadBytes(maxlen)
            For j = 0 To maxlen - 1
                ' Chr maps bytes above 127 through the current ANSI code page.
                temp = temp & Chr(Bytes(j))
            Next
            ' Trim removes only spaces, so NUL bytes stay in the string.
            Value = Trim(temp)
        Catch e As Exception
            FailNo = Err.Number ' save Error-number for a short time
            MsgBox("Unexpected error " & ControlChars.CrLf & ControlChars.CrLf & e.Message, _
                MsgBoxStyle.Exclamation, "Read_String")
        End Try

        Return Value
    End Function

    '------------------------------------------------------------------------------------
    ' Sub Write_String(maxlen, myString) Writes a fixed length String to the previously
    ' Opened file. Maxlen is the length of the String to write. If the
    ' Actual sting is shorter, spaces are written. If it is longer
    ' Characters will be lost.
    '------------------------------------------------------------------------------------
    '
    Private Sub Write_String(ByVal maxlen As Integer, ByVal myString As String)
        ' Writes exactly maxlen bytes at the current position of Iw: the string's characters, cut
        ' off or padded with spaces. Smith with maxlen 20 gives 5 letter bytes and 15 spaces.
        Dim count As Integer, k As Integer
        Dim Bytes(maxlen) As Byte
        Dim Byte0 As Byte = 32 ' empty ascii character
        Dim Pos As Integer

        ' The length is taken before the error check. Len of Nothing is 0, which writes maxlen
        ' spaces.
        k = Len(myString) ' Length of actual String to write

        ' Only write if no prior error
        If K_GBL.FailNo <> 0 Then Exit Sub

        ' Write String
        Try
            ' fill all values of byte-array with " "
            For count = 0 To maxlen - 1
                ' Every byte starts as a space, so positions past the end of the string stay
                ' padded.
                Bytes(count) = Byte0
            Next


            ' Characters past maxlen are dropped.
            If k > 0 Then ' at least one character
                '
                ' Begin set byte to string values
                '
                For count = 1 To maxlen
                    If count > k Then Exit For ' fill the rest with " "
                    ' Each character is stored as its Asc code. A character with code 0 is written
                    ' as a space, so the field never holds a NUL byte.
                    Bytes(count - 1) = Asc(Mid(myString, count, 1))
                    If Bytes(count - 1) = 0 Then Bytes(count - 1) = Byte0
                Next
            End If
            ' Only the first maxlen bytes of the array are written, keeping the fixed field width.
            Iw.Write(Bytes, 0, maxlen)

        Catch e As Exception
            FailNo = Err.Number ' save Error-number for a short time
            MsgBox("Unexpected error " & ControlChars.CrLf & ControlChars.CrLf & e.Message, _
                MsgBoxStyle.Exclamation, "Write_String")
        End Try

    End Sub

#End Region

#Region " K6 Procedure-import to K7-Format (form procedures K_PROCS conversions and Settings-dialog) "
    '  import K-file 6 settings to K-file 7 FSettings by many variables

    Public Function ProcFile_Import_Dialog(vessel As Short) As Boolean
        ' open K6 data file to copy the function definitions to actual environment
        ProcFile_Import_Dialog = False
        ' Returns True only when the user agrees and a file of exactly 2100 bytes is found and
        ' read without error. Any exception ends in the Catch, which shows a message and returns
        ' False.
        Try
            Err.Clear()
            K_GBL.FailNo = 0
            Dim fscf As Boolean = False
            Dim fname, myfile, mypath, myname As String
            Dim FF As System.IO.FileInfo

            ' Vessel 0 uses one fixed file name and every other vessel uses the other. Only a file
            ' with exactly that name is accepted.
            If vessel = 0 Then
                fname = "FUNCTDEF.USR"
            Else
                fname = "FD1000.USR"
            End If
            myfile = K_GBL.myPath & fname

            ' Any answer other than Yes leaves fscf False, and the function returns False. If the
            ' file is not in K_GBL.myPath, the open-file dialog lets the user pick it.
            Select Case MsgBox("Import a TELTEFEN6 - procedure-file:  " & fname & " ?   ", _
                               vbQuestion + vbYesNo)
                Case MsgBoxResult.Yes
                    If Not System.IO.File.Exists(myfile) Then  ' not found locate
                        With K_MAIN.OpenFileDialog
                            .Title = "Import a TELTEFEN6 - procedure-file:  " & fname
                            .Filter = "(" & fname & ")|" & fname
                            .InitialDirectory = K_GBL.myPath
                            .FileName = fname
                            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                ' use only file location and name
                                myfile = .FileName
                                myname = System.IO.Path.GetFileName(myfile)
                                mypath = Replace(System.IO.Path.GetFullPath(myfile), myname, "")
                                ' A picked file is accepted only when its upper-cased name equals
                                ' fname and the file exists. Otherwise the user is told the
                                ' required name, and the function returns False.
                                If myname.ToUpperInvariant = fname And System.IO.File.Exists(myfile) Then fscf = True Else _
                        MsgBox("filename must be:  " & fname, vbInformation)
                            End If
                        End With
                    Else
                        fscf = True
                    End If
            End Select
            If Not fscf Then Exit Function ' no existing settings file selected

            '++++++ special handling for cancel befor setting K_files
            Dim myInfo As System.IO.FileInfo
            myInfo = New System.IO.FileInfo(myfile)
            ' 2100 bytes is the 100-byte header plus ten 200-byte procedure records; a file of any
            ' other size returns False without a message.
            If myInfo.Length <> 2100 Then Exit Function

            ' Closes any reader, writer and stream still assigned from an earlier use before the
            ' module variables are reassigned.
            If Ir IsNot Nothing Then Ir.Close()
            If Iw IsNot Nothing Then Iw.Close()
            If Ifs IsNot Nothing Then Ifs.Close()

            ' An open failure throws into the Catch below, which shows a message and returns
            ' False.
            Ifs = New System.IO.FileStream(myfile, IO.FileMode.Open, IO.FileAccess.Read)
            Ir = New System.IO.BinaryReader(Ifs)
            ' Err was cleared at the start and an open failure goes to the Catch, so here
            ' K_GBL.FailNo is normally 0. K6_Procedures_Import_Read reads nothing while it is
            ' nonzero.
            K_GBL.FailNo = Err.Number ' save Error-number for a short time
            K_GBL.FailText = ErrorToString()
            K6_Procedures_Import_Read() ' get data into K6-variables

            If K_GBL.FailNo = 0 Then ' file open succesfull
                '
                ' upgrade samples form K6 to K7 and work with the settings copy of cancel button at dialog...
                K6_Procedures_Import_Upgrade(vessel)
                ' valid data for settings-copy
                ProcHeader(vessel).filename = fname
                ' After the conversion, the header of this vessel's procedure set is reset: the
                ' imported file name, version 6, the upgrade flag, not modified, the current time
                ' and empty security fields.
                ProcHeader(vessel).FileVersion = 6 ' no C-file result in this K6-file
                ProcHeader(vessel).is_upgrade = True
                ProcHeader(vessel).modified = False
                ProcHeader(vessel).modi_date = Now()
                ProcHeader(vessel).password = "" ' clear security
                ProcHeader(vessel).username = "" ' security  cleared
                ProcHeader(vessel).signature = ""
                MsgBox(fname & " importet  ...   ", vbInformation)
                ProcFile_Import_Dialog = True
            Else
                MsgBox("Unexpected error " & ControlChars.CrLf & ControlChars.CrLf & K_GBL.FailText, _
                             MsgBoxStyle.Exclamation, "K6_ProcFile_Import_Dialog")
            End If

            '++++++ special handling for cancel befor setting K_files
            If Ir IsNot Nothing Then Ir.Close()
            If Ifs IsNot Nothing Then Ifs.Close()
        Catch e As Exception
            ' The Catch also closes the reader and stream, so the file is released on the
            ' exception path as well, and the function returns False.
            If Ir IsNot Nothing Then Ir.Close()
            If Ifs IsNot Nothing Then Ifs.Close()
            MsgBox("Unexpected error " & ControlChars.CrLf & ControlChars.CrLf & e.Message, _
                MsgBoxStyle.Exclamation, "K6_ProcFile_Import_Dialog")
        End Try
    End Function

    ''' <summary>
    ''' Same layout and read order as the read branch of K6_Procedures, but it fills Fshort_import
    ''' and Fstring_import from the stream opened by ProcFile_Import_Dialog, leaving the K-file
    ''' arrays unchanged. An exception is reported, saved in FailNo and ends the loop.
    ''' </summary>
    Public Sub K6_Procedures_Import_Read()
        Dim ptemp As String
        Dim FuncNo As Integer, myStart As Integer, maxlen As Integer
        '
        '
        If K_GBL.FailNo <> 0 Then Exit Sub
        '
        Try
            For FuncNo = 0 To 9
                ' Procedure 0 starts at 100 and procedure 9 at 1900. The last record ends at 2100,
                ' the file size the dialog checks.
                myStart = 100 + FuncNo * 200 ' start/FuncNo, 20 Shorts=40 + String(20)=20
                '
                Ifs.Position = myStart
                ' The fifty Int16 values fill record bytes 0 to 99 in F6_Record_Short order.
                Fshort_import(FuncNo).TestAct = Ir.ReadInt16()
                Fshort_import(FuncNo).SerieAct = Ir.ReadInt16()
                Fshort_import(FuncNo).Proc_act = Ir.ReadInt16()
                Fshort_import(FuncNo).CPointer = Ir.ReadInt16()
                Fshort_import(FuncNo).Resolution = Ir.ReadInt16()
                Fshort_import(FuncNo).Calculation = Ir.ReadInt16()
                Fshort_import(FuncNo).tvSet = Ir.ReadInt16()
                Fshort_import(FuncNo).IEmantissa = Ir.ReadInt16()
                Fshort_import(FuncNo).IEexponent = Ir.ReadInt16()
                Fshort_import(FuncNo).IgnSource = Ir.ReadInt16()
                Fshort_import(FuncNo).XPar = Ir.ReadInt16()
                Fshort_import(FuncNo).Conc = Ir.ReadInt16()
                Fshort_import(FuncNo).ConcType = Ir.ReadInt16()
                Fshort_import(FuncNo).XParMax = Ir.ReadInt16()
                Fshort_import(FuncNo).XParType = Ir.ReadInt16()
                Fshort_import(FuncNo).Evaluation = Ir.ReadInt16()
                Fshort_import(FuncNo).cFilter = Ir.ReadInt16()
                Fshort_import(FuncNo).Pu = Ir.ReadInt16()
                Fshort_import(FuncNo).Tu = Ir.ReadInt16()
                Fshort_import(FuncNo).modified = Ir.ReadInt16()
                Fshort_import(FuncNo).Pex = Ir.ReadInt16()
                Fshort_import(FuncNo).Pm = Ir.ReadInt16()
                Fshort_import(FuncNo).dPdt = Ir.ReadInt16()
                Fshort_import(FuncNo).Pd = Ir.ReadInt16()
                Fshort_import(FuncNo).td = Ir.ReadInt16()
                Fshort_import(FuncNo).tvEff = Ir.ReadInt16()
                Fshort_import(FuncNo).t1 = Ir.ReadInt16()
                Fshort_import(FuncNo).t2 = Ir.ReadInt16()
                Fshort_import(FuncNo).Pi = Ir.ReadInt16()
                Fshort_import(FuncNo).Kmax = Ir.ReadInt16()
                Fshort_import(FuncNo).PexFlag = Ir.ReadInt16()
                Fshort_import(FuncNo).PmFlag = Ir.ReadInt16()
                Fshort_import(FuncNo).dPdtFlag = Ir.ReadInt16()
                Fshort_import(FuncNo).PdFlag = Ir.ReadInt16()
                Fshort_import(FuncNo).tdFlag = Ir.ReadInt16()
                Fshort_import(FuncNo).tvEffFlag = Ir.ReadInt16()
                Fshort_import(FuncNo).t1Flag = Ir.ReadInt16()
                Fshort_import(FuncNo).t2Flag = Ir.ReadInt16()
                Fshort_import(FuncNo).PiFlag = Ir.ReadInt16()
                Fshort_import(FuncNo).IEFlag = Ir.ReadInt16()
                Fshort_import(FuncNo).Interpolation = Ir.ReadInt16()
                Fshort_import(FuncNo).Pic1_X = Ir.ReadInt16()
                Fshort_import(FuncNo).Pic1_Y = Ir.ReadInt16()
                Fshort_import(FuncNo).Pic2_X = Ir.ReadInt16()
                Fshort_import(FuncNo).Pic2_Y = Ir.ReadInt16()
                Fshort_import(FuncNo).Pic3_X = Ir.ReadInt16()
                Fshort_import(FuncNo).Pic3_Y = Ir.ReadInt16()
                Fshort_import(FuncNo).SCol = Ir.ReadInt16()
                Fshort_import(FuncNo).MCol = Ir.ReadInt16()
                Fshort_import(FuncNo).XCol = Ir.ReadInt16()
                '
                Fstring_import(FuncNo).Name = Read_String(20) ' now as string
                ' The strings lie at record offsets 100 (Name, read without a seek), 120 (Info),
                ' 160 (XParName) and 180 (tested_by).
                Ifs.Position = myStart + 120 ' string position = 1/5*60 + 1/2*40 = 120
                Fstring_import(FuncNo).Info = Read_String(40) ' short info until K_file_7
                Ifs.Position = myStart + 160 ' string position = 1/4*80 = 160
                Fstring_import(FuncNo).XParName = Read_String(20)
                Ifs.Position = myStart + 180 ' string position = 1/4*80 = 180
                Fstring_import(FuncNo).tested_by = Read_String(20)
            Next
            '
        Catch e As Exception
            ' Procedures read before the exception keep their new values; later ones keep what
            ' they held before.
            FailNo = Err.Number ' save Error-number for a short time
            MsgBox("Unexpected error " & ControlChars.CrLf & ControlChars.CrLf & e.Message, _
                MsgBoxStyle.Exclamation, "K6_Procedures_Import_Read")
        End Try
    End Sub

    ''' <summary>
    ''' Converts the ten imported procedure records into ProcDef(vessel, 0) to ProcDef(vessel, 9):
    ''' type from the name, display flags from the type, NI limits from IE, and copies of the
    ''' settings. Unlike K6_Upgrade, it picks the NI limits by the vessel argument and derives
    ''' IgnSource from IE. It also divides Conc by 10 for a non-zero ConcType, trims the strings and
    ''' sets fixed colours.
    ''' </summary>
    Public Sub K6_Procedures_Import_Upgrade(vessel As Short)
        Dim pp As String, po As Boolean
        Dim i As Integer, bs As Single

        ' A lot of standard setting for all files and changed from file to file

        For i = 0 To 9

            ' The same ordered substring rules as in K6_Upgrade, so a name gives the same Ptype on
            ' both paths as long as the two lists match.
            pp = Fstring_import(i).Name.ToUpperInvariant

            If pp.Contains("TEST") Or pp.Contains("CHECK") Then
                ProcDef(vessel, i).Ptype = 0 ' test
            ElseIf pp.Contains("INDICES") Or pp.Contains("KENNZ") Then
                ProcDef(vessel, i).Ptype = 100 ' indices
            ElseIf pp.Contains("GAS") And pp.Contains("LOC") Then
                ProcDef(vessel, i).Ptype = 230 ' gas LOC
            ElseIf pp.Contains("GAS") And pp.Contains("SGK") Then
                ProcDef(vessel, i).Ptype = 230
            ElseIf pp.Contains("GAS") And pp.Contains("LEL") Then
                ProcDef(vessel, i).Ptype = 220 ' gas LEL
            ElseIf pp.Contains("GAS") And pp.Contains("UEG") Then
                ProcDef(vessel, i).Ptype = 220
            ElseIf pp.Contains("GAS") Then
                ProcDef(vessel, i).Ptype = 200 ' gas
            ElseIf pp.Contains("HYBRID") Then
                ProcDef(vessel, i).Ptype = 300 ' hybrid
            ElseIf pp.Contains("EXPLOSIBILITY") Then
                ProcDef(vessel, i).Ptype = 500 ' explosibility
            ElseIf pp.Contains("EXPLOSIONSFÄHIG") Then
                ProcDef(vessel, i).Ptype = 500
            ElseIf pp.Contains("MIE") And pp.Contains("DETERM") Then
                ProcDef(vessel, i).Ptype = 510 ' MIE determination
            ElseIf pp.Contains("MZE") And pp.Contains("BESTIM") Then
                ProcDef(vessel, i).Ptype = 510
            ElseIf pp.Contains("MIE") And pp.Contains("ESTIM") Then
                ProcDef(vessel, i).Ptype = 520 ' MIE estimation
            ElseIf pp.Contains("MZE") And pp.Contains("ABSCH") Then
                ProcDef(vessel, i).Ptype = 520
            ElseIf pp.Contains("MIE") And pp.Contains("EXTRA") Then
                ProcDef(vessel, i).Ptype = 530 ' MIE extrapolation
            ElseIf pp.Contains("MZE") And pp.Contains("EXTRA") Then
                ProcDef(vessel, i).Ptype = 530
            ElseIf pp.Contains("LOC") Then
                ProcDef(vessel, i).Ptype = 130 ' LOC
            ElseIf pp.Contains("SGK") Then
                ProcDef(vessel, i).Ptype = 130
            ElseIf pp.Contains("LEL") Then
                ProcDef(vessel, i).Ptype = 120 ' LEL
            ElseIf pp.Contains("UEG") Then
                ProcDef(vessel, i).Ptype = 120
            Else
                ProcDef(vessel, i).Ptype = 100
            End If

            ' The flags are cleared and set per type exactly as in K6_Upgrade; types 0 and 510 to
            ' 530 show none.
            ProcDef(vessel, i).show_Pmax = False
            ProcDef(vessel, i).show_dPdt = False
            ProcDef(vessel, i).show_Kmax = False
            ProcDef(vessel, i).show_LEL = False
            ProcDef(vessel, i).show_LOC = False
            ProcDef(vessel, i).show_t1min = False
            Select Case ProcDef(vessel, i).Ptype
                Case 100
                    ProcDef(vessel, i).show_Pmax = True
                    ProcDef(vessel, i).show_dPdt = True
                    ProcDef(vessel, i).show_Kmax = True
                    ProcDef(vessel, i).show_t1min = True
                Case 200, 300, 500 'gas, hybrid, explosibility
                    ProcDef(vessel, i).show_Pmax = True
                    ProcDef(vessel, i).show_dPdt = True
                    ProcDef(vessel, i).show_Kmax = True
                Case 120, 220
                    ProcDef(vessel, i).show_LEL = True
                Case 130, 230
                    ProcDef(vessel, i).show_LOC = True
            End Select


            '
            ' Added a lot defaults to K_FILE.Kproc_records
            po = True 'default display Pex and Pm
            ' Pex/Pmax not changed after upgrade 
            ' translate old IE to new ProcDef(vessel, i).IE

            ProcDef(vessel, i).IE = Get_IE_old(Fshort_import(i).IEmantissa, Fshort_import(i).IEexponent)
            ' Vessel 0 picks the NI limits by IE: below 100 gives 0.1/0.1, up to 2000 gives
            ' 0.5/0.2, and above that 2.0/0.4. Every other vessel gets 0.3/0.3.
            If vessel = 0 Then

                bs = ProcDef(vessel, i).IE
                Select Case bs
                    Case Is < 100
                        ProcDef(vessel, i).Pex_NI = 0.1
                        ProcDef(vessel, i).Pm_NI = 0.1
                    Case Is <= 2000
                        ProcDef(vessel, i).Pex_NI = 0.5
                        ProcDef(vessel, i).Pm_NI = 0.2
                    Case Else
                        ProcDef(vessel, i).Pex_NI = 2.0
                        ProcDef(vessel, i).Pm_NI = 0.4
                End Select
            Else
                ' set Pex_Ni and Pm_Ni standard for the other vessels
                ProcDef(vessel, i).Pex_NI = 0.3 ' V7.18
                ProcDef(vessel, i).Pm_NI = 0.3 ' V7.18
            End If

            ProcDef(vessel, i).tvSet = Fshort_import(i).tvSet
            bs = ProcDef(vessel, i).IE
            ' IgnSource follows IE: 0 gives 0, up to 10 gives 3 and above 10 gives 1. IE 5 gives 3
            ' and IE 250 gives 1. The IgnSource stored in the file is not used here.
            If bs = 0 Then
                ProcDef(vessel, i).IgnSource = 0
            Else
                If bs <= 10 Then
                    ProcDef(vessel, i).IgnSource = 3
                Else
                    ProcDef(vessel, i).IgnSource = 1
                End If
            End If

            ProcDef(vessel, i).XPar = Fshort_import(i).XPar ' relative humidy
            ProcDef(vessel, i).ConcType = Fshort_import(i).ConcType
            ' ConcType 0 keeps the value and any other type divides it by 10, so 125 becomes 12.5.
            If ProcDef(vessel, i).ConcType = 0 Then
                ProcDef(vessel, i).Conc = Fshort_import(i).Conc
            Else
                ProcDef(vessel, i).Conc = (Fshort_import(i).Conc / 10)
            End If
            ' XPar and XParMax are copied without the /10 factor that K6_Upgrade applies to test
            ' values.
            ProcDef(vessel, i).XParMax = Fshort_import(i).XParMax
            ProcDef(vessel, i).XParType = Fshort_import(i).XParType
            ProcDef(vessel, i).cFilter = Fshort_import(i).cFilter
            ProcDef(vessel, i).Pu = Fshort_import(i).Pu
            ProcDef(vessel, i).Tu = Fshort_import(i).Tu
            ' modified becomes True when the stored value is 0 and False otherwise.
            ProcDef(vessel, i).modified = (Fshort_import(i).modified = 0)  ' save shortcut for record modified by user
            ProcDef(vessel, i).Interpolation = Fshort_import(i).Interpolation
            ProcDef(vessel, i).Pic1_X = Fshort_import(i).Pic1_X
            ProcDef(vessel, i).Pic1_Y = Fshort_import(i).Pic1_Y
            ProcDef(vessel, i).Pic2_X = Fshort_import(i).Pic2_X
            ProcDef(vessel, i).Pic2_Y = Fshort_import(i).Pic2_Y
            ' The colours are not taken from the file: every imported procedure gets black, dark
            ' green and red.
            ProcDef(vessel, i).SCol = Drawing.Color.Black.ToArgb()
            ProcDef(vessel, i).MCol = Drawing.Color.DarkGreen.ToArgb()
            ProcDef(vessel, i).XCol = Drawing.Color.Red.ToArgb()
            ' Read_String already removed the outer spaces. The Trim calls here also remove the
            ' inner padding left in the 5-character name and unit parts split by Mid.
            ProcDef(vessel, i).Name = Fstring_import(i).Name.Trim()
            ProcDef(vessel, i).XParName = Mid(Fstring_import(i).XParName, 1, 5).Trim()
            ProcDef(vessel, i).XParUnit = Mid(Fstring_import(i).XParName, 6, 5).Trim()
            ' set inert gas for NOx explicit
            If ProcDef(vessel, i).Ptype = 130 Or ProcDef(vessel, i).Ptype = 230 Then ' als function loc or soll_gas_loc
                ' Only the LOC types 130 and 230 get an inert gas; every other type has it
                ' cleared.
                ProcDef(vessel, i).Inertgas = "Nitrogen"
            Else
                ProcDef(vessel, i).Inertgas = "" ' reset inert gas to non
            End If
            '
        Next i

    End Sub


#End Region


#End Region

End Module
