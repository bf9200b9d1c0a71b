''' <summary>
''' Holds program-wide constants, shared state, grid cell styles and colors, plus the routines that
''' keep the update catalogue Update.dat in step with the running build. Update_Read is the entry
''' point. It loads the catalogue through Update_Read_File, or builds defaults with
''' Update_Setup_NewFile and saves them with Update_Write_File when the file is missing or
''' unreadable. Reading fills ldFile in file order, then sorts the entries into myFile: the updater
''' goes in slot 1, this executable in slot 2 and other files from slot 3, counted by last_myFile.
''' Any correction made while reading triggers a rewrite in that order.
''' </summary>
Module K_GBL
    'Dimension in FileStructure, also from size in Update.Read_File
    '
    '         Vers Pre Act New Spa
    'Size 2+2+2+2+   6+   Text 24
    '            +48+4 = 64
    '
    ' Applikation
    '
    Public Const cTitel As String = "TELTEFEN 7.1"                   'is also written in Update Form    
    ''' <summary>
    ''' Update_Read_File copies this value into the ActVer of the entry for this executable.
    ''' Whenever the stored value differs it rewrites Update.dat, so raising this value marks the
    ''' catalogue as changed on the next start.
    ''' </summary>
    Public Const cApp_Release As Short = 9746                   'is also written into Update File
    Public Const File_version As Integer = 7000                 'will be checked on load project
    Public Const TypeSel As Integer = 2
    Public Const TitelText As String = "20-l-Apparatus"
    Public myExeName As String = My.Application.Info.AssemblyName
    Public Const Help_Manual_D As String = "B000_070.pdf"
    Public Const Help_Manual_E As String = "B000_071.pdf"
    Public Const Help_Annex_D As String = "B000_080.pdf"
    Public Const Help_Annex_E As String = "B000_081.pdf"
    '
    ' Prozeßparameter
    '
    Public Const Proc_none As Short = 0

    Public Const Proc_Dust_PmaxKmax As Short = 100  'Standard Dust
    Public Const Proc_Dust_PmaxKmax_LEL As Short = 110  'Standard Dust+LEL
    Public Const Proc_Dust_LEL As Short = 120  'LEL Staub
    Public Const Proc_Dust_LOC As Short = 130  'LOC Staub 

    Public Const Proc_Gas_PmaxKmax As Short = 200   'Standard Gas
    Public Const Proc_Gas_PmaxKmax_LEL As Short = 210   'Standard Gas+LEL
    Public Const Proc_Gas_LEL As Short = 220   'LEL Gas
    Public Const Proc_Gas_LOC As Short = 230   'LOC Gas

    Public Const Proc_Hybrid_PmaxKmax As Short = 300  'Standard hybrider Staub
    Public Const Proc_Hybrid_LOC As Short = 330  'LOC hybrider Staub

    Public Const Proc_User_1 As Short = 500
    Public Const Proc_User_2 As Short = 510
    Public Const Proc_User_3 As Short = 520
    Public Const Proc_User_4 As Short = 530
    '
    Public Const piezoelectric As Short = 0
    Public Const absolute As Short = 1
    Public Const V20L As Short = 0
    Public Const V1m3 As Short = 1

    Public Const tnr As Short = 100 'transforme all lengths (cm or mm) to (m)
    '
    ' Devices
    '
    Public Const PP_1 As Short = 1
    Public Const PP_2 As Short = 2
    Public Const PP_3 As Short = 3
    Public Const PP_4 As Short = 4
    Public Const PP_5 As Short = 5
    Public Const PP_6 As Short = 6
    '
    ' Times
    '
    Public Const ticks_1ms As Long = 10000
    Public Const ticks_1000ms As Long = 10000000
    '
    Public Const ctrue As Short = 1
    Public Const cfalse As Short = 0

    Public NextFlag As Boolean

    ' Sprache
    Public Const cEngl As Integer = 0
    Public Const cGerm As Integer = 1
    Public Const cFren As Integer = 2
    Public Const cSpan As Integer = 3
    Public Const cItal As Integer = 4
    '
    Public Const T_MIKE As Integer = 1
    Public Const T_TELTEFEN As Integer = 2

    Public Const M3 As Integer = 101
    '
    Public Const K332 As Integer = 111
    Public Const K332AN As Integer = 112

    Public Const align_left As Short = 0
    Public Const align_right As Short = 1
    Public Const align_center As Short = 2

    Public Const psw_main As Short = 0
    Public Const psw_teltefen As Short = 10 'clear
    Public Const psw_cctr As Short = 25
    Public Const psw_com As Short = 30
    Public Const psw_expo As Short = 35
    Public Const psw_proc As Short = 40
    Public Const psw_io As Short = 50
    Public Const psw_meas As Short = 70
    Public Const psw_next As Short = 80 'clear
    Public Const psw_open As Short = 90 'clear
    Public Const psw_part As Short = 100
    Public Const psw_rep As Short = 110
    Public Const psw_sett As Short = 120
    Public Const psw_setup As Short = 130
    Public Const psw_update As Short = 150 'clear
    Public Const psw_vars As Short = 160
    Public Const psw_estim As Short = 190 '170+190

    'Next constans are calculated, will be dimensioned in in K_Form_K332
    Public MScreen As System.Drawing.Rectangle
    Public MainRight As Integer
    Public MainWidth As Integer
    Public MainHeight As Integer
    Public MaxHeight As Integer
    Public myPath As String
    Public open_this_file As String
    Public prev_DefFile As String
    Public prev_DefPath As String
    Public file_new As Boolean
    Public file_modi As Boolean
    Public file_is_open As Boolean
    Public K6_with_curve As Boolean
    Public ApplStep As Integer
    Public ApplError As String
    Public Hardware As Integer
    Public HW_Text As String
    '
    Public data_hold As Integer     'messdaten werden in das Diagramm geschrieben und beim Überfahren bzw. Starten gelöscht
    Public triggerTime As Long             ' angegebene Vorlauf Triggerzeit in Ticks nach Start
    Public layer_height As Integer

    Public psw As Short               'switch für Programm-/Parameterauswahl
    Public complete As Boolean

    Public passed As Boolean
    Public proc_modi As Boolean              'it was modified (changed)
    Public proc_current As Boolean           'it was started (current)
    Public MarTop As Integer
    Public MarLeft As Integer
    Public MarRight As Integer
    Public MarBottom As Integer
    Public FailNo As Integer
    Public FailText As String
    Public VisibleRows As Short
    Public MaxRows As Short
    Public mhd As Short
    '
    Public DefPathFile As String
    '
    ' Für Anmeldung
    '
    Public USR_Valid As Boolean
    '
    ' Für das Update
    '
    Public show_about As Boolean = False
    Public do_update As Boolean = False
    Public do_start As Boolean = False

    ''' <summary>
    ''' One catalogue entry. In Update.dat its four Short fields are stored as consecutive Int16
    ''' values at the start of a 64-byte record, and Filename is a length-prefixed string 12 bytes
    ''' into that record.
    ''' </summary>
    Public Structure UpdateStruct
        Public ActVer As Short
        Public PreVer As Short  'not downloaded
        Public NewVer As Short 'downloaded
        Public Downloaded As Short
        Public Spare As String
        Public Filename As String
    End Structure
    ''' <summary>
    ''' Count of used entries in myFile from index 1 upward. It is written as the Int16 at offset 0
    ''' of Update.dat and read back as the header count.
    ''' </summary>
    Public last_myFile As Short
    Public last_update As Date
    Public use_ftp As Short
    Public generation As String
    Public intranet As String
    Public Update_modified As Boolean
    Public tmpFile As UpdateStruct
    Public update_busy As Boolean = False


    ''' <summary>
    ''' Sorted catalogue used by the update routines. Index 0 is left unused, slot 1 is the updater,
    ''' slot 2 this executable and later slots the other files; bounds 0 to 100 allow at most 100
    ''' entries.
    ''' </summary>
    Public myFile(100) As UpdateStruct
    ''' <summary>
    ''' Entries exactly as they appear in Update.dat, filled by Update_Read_File before they are
    ''' sorted into myFile. It has the same 100-entry limit, and a file with more records than that
    ''' raises an exception that makes the read fail.
    ''' </summary>
    Public ldFile(100) As UpdateStruct
    '
    ' IO
    '
    Public myIO(127) As Integer
    '
    ' Register
    '
    Public myRAM(320) As Integer

    Public Bindex(100) As Short

    Public xreala(100) As Single        'real value in manually created curve
    Public yreala(100) As Single
    Public toggle_trigger As Boolean

    Public GridStep(30) As Single
    Public sn_P(3) As Short
    Public sn_dP(3) As Short
    Public max_P(3) As Single
    Public max_dP(3) As Single

    Public CalcType As Short
    Public PA0 As Single
    Public PA1 As Single
    Public A0_1 As Single
    Public A0_2 As Single
    Public A1_1 As Single
    Public A1_2 As Single
    Public O1 As Single
    Public O2 As Single
    Public G1 As Single
    Public G2 As Single
    Public Px As Single             'Druck
    Public dPx As Single            'dDruck
    '
    Public fs As Short
    Public ti As Short
    Public maxrec As Integer
    Public changed As Boolean
    Public PrFromPage As Integer
    Public PrToPage As Integer
    Public PrPageCnt As Integer
    Public oldfile_Plant As String
    Public oldfile_Site As String
    Public oldfile_PlantSite_recno As Integer
    Public oldfile_PlantSite_existing As Boolean
    '
    '
    Public myFont As System.Drawing.Font

    Public myFontBold As System.Drawing.Font
    Public myFontCourier As System.Drawing.Font
    Public myFontCurveSelect As System.Drawing.Font
    '
    Public Style_empty As DataGridViewCellStyle
    Public Style_empty_left As DataGridViewCellStyle
    Public Style_empty_right As DataGridViewCellStyle
    Public Style_empty_bold As DataGridViewCellStyle
    Public Style_empty_dark As DataGridViewCellStyle
    Public Style_empty_light As DataGridViewCellStyle
    Public Style_window As DataGridViewCellStyle
    Public Style_window_left As DataGridViewCellStyle
    Public Style_window_right As DataGridViewCellStyle
    Public Style_window_bold As DataGridViewCellStyle
    Public Style_header As DataGridViewCellStyle
    Public Style_header_left As DataGridViewCellStyle
    Public Style_header_bold As DataGridViewCellStyle
    Public Style_header_bold_left As DataGridViewCellStyle
    Public Style_yellow As DataGridViewCellStyle
    Public Style_yellow_blue As DataGridViewCellStyle
    Public Style_yellow_left As DataGridViewCellStyle
    Public Style_yellow_right As DataGridViewCellStyle
    Public Style_yellow_bold_right As DataGridViewCellStyle
    Public Style_yellow_bold As DataGridViewCellStyle
    Public Style_yellow_bold_left As DataGridViewCellStyle
    Public Style_Lyellow As DataGridViewCellStyle
    Public Style_Lyellow_blue As DataGridViewCellStyle
    Public Style_Lyellow_left As DataGridViewCellStyle
    Public Style_Lyellow_right As DataGridViewCellStyle
    Public Style_Lyellow_bold As DataGridViewCellStyle
    Public Style_Lyellow_bold_left As DataGridViewCellStyle
    Public Style_Lyellow_ok As DataGridViewCellStyle
    Public Style_Lyellow_fail As DataGridViewCellStyle
    Public Style_green As DataGridViewCellStyle
    Public Style_green_bold As DataGridViewCellStyle
    Public Style_green_right As DataGridViewCellStyle
    Public Style_green_bold_right As DataGridViewCellStyle
    Public Style_Lgreen As DataGridViewCellStyle
    Public Style_Lgreen_right As DataGridViewCellStyle
    Public Style_white As DataGridViewCellStyle
    Public Style_white_blue As DataGridViewCellStyle
    Public Style_white_left As DataGridViewCellStyle
    Public Style_white_bold As DataGridViewCellStyle
    Public Style_white_bold_left As DataGridViewCellStyle
    Public Style_white_right As DataGridViewCellStyle
    Public Style_orange As DataGridViewCellStyle
    Public Style_orange_bold As DataGridViewCellStyle
    Public Style_orange_right As DataGridViewCellStyle
    Public Style_orange_bold_right As DataGridViewCellStyle

    Public Style_gray As DataGridViewCellStyle
    Public Style_gray_bold As DataGridViewCellStyle
    Public Style_gray_left As DataGridViewCellStyle
    Public Style_gray_right As DataGridViewCellStyle
    Public Style_gray_bold_right As DataGridViewCellStyle
    Public Style_Dgray As DataGridViewCellStyle
    Public Style_Dgray_right As DataGridViewCellStyle
    Public Style_curve_selected As DataGridViewCellStyle
    Public Style_curve_unselected As DataGridViewCellStyle

    Public Style_TestH As DataGridViewCellStyle
    Public Style_TestH_left As DataGridViewCellStyle
    Public Style_TestH_bold As DataGridViewCellStyle
    Public Style_TestH_bold_left As DataGridViewCellStyle
    Public Style_TestL As DataGridViewCellStyle
    Public Style_TestL_left As DataGridViewCellStyle
    Public Style_TestL_bold As DataGridViewCellStyle
    Public Style_TestL_bold_left As DataGridViewCellStyle
    Public Style_TestV As DataGridViewCellStyle
    Public Style_TestV_left As DataGridViewCellStyle
    Public Style_TestV_bold As DataGridViewCellStyle
    Public Style_TestV_bold_left As DataGridViewCellStyle
    Public Style_TestW As DataGridViewCellStyle
    Public Style_PropH As DataGridViewCellStyle
    Public Style_PropH_left As DataGridViewCellStyle
    Public Style_PropH_bold As DataGridViewCellStyle
    Public Style_PropL As DataGridViewCellStyle
    Public Style_PropL_left As DataGridViewCellStyle
    Public Style_PropL_blue As DataGridViewCellStyle
    Public Style_PropL_bold As DataGridViewCellStyle

    Public Style_PropV As DataGridViewCellStyle
    Public Style_PropV_left As DataGridViewCellStyle

    Public Style_PropV_bold As DataGridViewCellStyle
    Public Style_PropV_blue As DataGridViewCellStyle

    Public Style_CaliH As DataGridViewCellStyle
    Public Style_CaliH_left As DataGridViewCellStyle
    Public Style_CaliH_bold As DataGridViewCellStyle
    Public Style_CaliL As DataGridViewCellStyle
    Public Style_CaliL_left As DataGridViewCellStyle
    Public Style_CaliL_right As DataGridViewCellStyle
    Public Style_CaliL_bold As DataGridViewCellStyle
    Public Style_CaliV As DataGridViewCellStyle
    Public Style_CaliV_left As DataGridViewCellStyle


    Public Style_CaliV_bold As DataGridViewCellStyle
    Public Style_CaliV_ok As DataGridViewCellStyle
    Public Style_CaliV_fail As DataGridViewCellStyle
    Public Style_CaliW As DataGridViewCellStyle
    '
    ' Colors
    ' 
    Public ReadOnly black As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(0)
    Public ReadOnly red As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(255)
    Public ReadOnly green As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(65280)
    Public ReadOnly yellow As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(65535)
    Public ReadOnly blue As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(16711680)
    Public ReadOnly magenta As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(16711935)
    Public ReadOnly cyan As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(16776960)
    Public ReadOnly white As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(16777215)
    Public ReadOnly dgray As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(8421504)
    Public ReadOnly gray As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(12632256)
    Public ReadOnly ccol As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(8421376)
    Public ReadOnly dblue As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(8388608)
    Public ReadOnly dred As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(128)
    Public ReadOnly dgreen As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(32768)
    Public ReadOnly darkblue As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(8388608)
    Public ReadOnly darkgreen As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(32768)
    Public ReadOnly darkcyan As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(8421376)
    Public ReadOnly darkred As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(128)
    Public ReadOnly darkpurple As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(8388736)
    Public ReadOnly darkyellow As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(32896)
    Public ReadOnly darkgray As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(8421504)
    '
    Public MixGray As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
    Public LMixGray As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HF2F2F2)
    Public ReadOnly LLMixYellow As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HE0FFFF)
    Public ReadOnly LMixYellow As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HD0FFFF)
    Public ReadOnly MixYellow As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    Public ReadOnly DMixYellow As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HB0FFFF)
    Public ReadOnly LLMixGreen As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HE0FFE0)
    Public ReadOnly LMixGreen As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HD0FFD0)
    Public ReadOnly MixGreen As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HC0FFC0)
    Public ReadOnly DMixGreen As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HB0FFB0)
    Public ReadOnly MixOrange As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HC0E0FF)
    Public ReadOnly MixBlue As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)
    Public ReadOnly MixDGray As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HB0B0B0)

    Public ReadOnly LMixRed As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HC0C0FF)
    Public ReadOnly MixRed As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HC0C0FF)

    'exe MenuBar Color
    Public ReadOnly MenuRed As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&H7070DA)
    Public ReadOnly MenuBlue As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HDADA70)
    Public ReadOnly MenuGreen As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&H70DA70)
    Public ReadOnly MenuYellow As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&H70DADA)
    '
    Public ReadOnly CanEmpty As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HF7DFCE)
    Public ReadOnly CanModul As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HEFB69C)
    '
    Public ReadOnly current As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    Public ReadOnly completed As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&H80FF)
    Public ReadOnly on_cond As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&H80FF80)
    Public ReadOnly fail As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(&HC0E0FF)

    ''' <summary>
    ''' FromArgb with three arguments takes red, green and blue in that order and makes the color
    ''' fully opaque.
    ''' </summary>
    Public ReadOnly gradientBegin As Color = Color.FromArgb(224, 236, 254)
    Public ReadOnly gradientEnd As Color = Color.FromArgb(59, 97, 156)
    Public ReadOnly buttonBegin As Color = Color.FromArgb(237, 238, 240)
    Public ReadOnly buttonEnd As Color = Color.FromArgb(213, 218, 232)
    Public ReadOnly BackCol As Color = System.Drawing.SystemColors.Control

    Public ReadOnly ShadowCol As Color = System.Drawing.SystemColors.ControlDark
    Public ReadOnly DarkShadowCol As Color = System.Drawing.SystemColors.ControlDarkDark
    Public ReadOnly TestH As Color = System.Drawing.Color.FromArgb(172, 168, 153)
    Public ReadOnly TestL As Color = System.Drawing.Color.FromArgb(241, 227, 163)
    Public ReadOnly TestV As Color = System.Drawing.Color.FromArgb(211, 225, 246)
    Public ReadOnly TestW As Color = System.Drawing.Color.FromArgb(254, 252, 235)
    Public ReadOnly PropH As Color = System.Drawing.Color.FromArgb(49, 89, 149)
    Public ReadOnly PropL As Color = System.Drawing.Color.FromArgb(183, 215, 236)
    Public ReadOnly PropV As Color = System.Drawing.Color.FromArgb(228, 242, 250)
    Public ReadOnly CaliH As Color = System.Drawing.Color.FromArgb(49, 149, 101)
    Public ReadOnly CaliL As Color = System.Drawing.Color.FromArgb(190, 228, 209)
    Public ReadOnly CaliV As Color = System.Drawing.Color.FromArgb(216, 241, 227)
    Public ReadOnly CaliW As Color = System.Drawing.Color.FromArgb(238, 251, 244)

    '
    ' Files
    '
    Public Sub Update_Read()
        update_busy = True
        ' myPath is joined to the file name without a separator, so it must already end with one.
        If System.IO.File.Exists(myPath & "Update.dat") Then
            ' A False result means reading stopped on an exception. A True result may already have
            ' rewritten the file with corrections.
            If Not Update_Read_File() Then
                Update_Setup_NewFile()
                Update_Write_File()
            End If
        Else
            Update_Setup_NewFile()
            Update_Write_File()
        End If
        update_busy = False
    End Sub

    ''' <summary>
    ''' Parses Update.dat into ldFile, sorts it into myFile, and returns True only if the record
    ''' loop finished without an exception. The local result flag is separate: it records that
    ''' something was corrected, such as a wrong count, order or version, and makes the function
    ''' save the catalogue again before it returns.
    ''' </summary>
    Public Function Update_Read_File() As Boolean
        'Result '  flag value as result for Update_Read
        Dim result As Boolean
        Dim FileName As String = myPath & "Update.dat"
        Dim Stream As System.IO.FileStream = Nothing

        Dim i As Short, j As Short, c As Short
        Dim Reader As System.IO.BinaryReader = Nothing

        result = False

        Dim update_found As Boolean = False
        Dim update_c_found As Boolean = False

        Try
            Stream = New System.IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read)
            Reader = New System.IO.BinaryReader(Stream)
            Update_Read_File = False

            ' Header layout: an Int16 entry count, the last update as an OLE Automation date in a
            ' Double, an Int16 flag, and the generation as a length-prefixed string, all inside
            ' the first 64 bytes.
            c = Reader.ReadInt16
            last_update = System.DateTime.FromOADate(Reader.ReadDouble)
            use_ftp = Reader.ReadInt16
            generation = Reader.ReadString
            ' The intranet string starts at offset 64 regardless of how long the generation string
            ' was.
            Stream.Position = 64
            intranet = Reader.ReadString

            ' Records are counted from the file length, not from the header count c. Record i
            ' starts at (i+4)*64, so record 1 is at 320.
            i = 1
            Do
                ' Example: with 9 records the last starts at 13*64 = 832 and the file ends within
                ' its 64 bytes. For i = 10 the test 896 < Length fails, so last_myFile becomes 9.
                ' A file with no records is shorter than 320 bytes and yields 0.
                If (i + 4) * 64 < Stream.Length Then
                    Stream.Position = (i + 4) * 64
                    'Update
                    ldFile(i).ActVer = CShort(Reader.ReadInt16)
                    ldFile(i).PreVer = CShort(Reader.ReadInt16)
                    ldFile(i).NewVer = CShort(Reader.ReadInt16)
                    ldFile(i).Downloaded = CShort(Reader.ReadInt16)
                    ' Bytes 8 to 11 of each record are skipped; the filename begins 12 bytes into
                    ' the record.
                    Stream.Position = 12 + ((i + 4) * 64)
                    ldFile(i).Filename = Reader.ReadString
                    ' Each found flag needs both a record naming the file and the file itself
                    ' existing in myPath. Contains matches the name anywhere in the stored string.
                    If ldFile(i).Filename.Contains("Update.exe") Then
                        If IO.File.Exists(myPath & "Update.exe") Then
                            update_found = True
                        End If
                    End If
                    If ldFile(i).Filename.Contains("Update_c.exe") Then
                        If IO.File.Exists(myPath & "Update_c.exe") Then
                            update_c_found = True
                        End If
                    End If
                    ' The version stored for this executable is replaced by cApp_Release, so the
                    ' catalogue reports the running build.
                    If ldFile(i).Filename.Contains(myExeName & ".exe") Then
                        If ldFile(i).ActVer <> cApp_Release Then
                            ldFile(i).ActVer = cApp_Release
                            result = True
                        End If
                    End If
                    i = i + 1
                Else
                    ' Update is correct
                    last_myFile = i - 1
                    Update_Read_File = True
                    Exit Do
                End If
            Loop

            ' A header count that disagrees with the records found is replaced, so c bounds the
            ' sorting loop with the real record count, and the file is marked for rewrite.
            If c <> last_myFile Then
                c = last_myFile
                result = True
            End If

            ' When both updater files exist on disk, the catalogue is rewritten. That rewrite
            ' drops the Update.exe record, because the sort below keeps only Update_c.exe in that
            ' case.
            If update_found And update_c_found Then
                update_found = False
                result = True
            End If

            ' Slots 1 and 2 are reserved, so other files are packed from slot 3 onward.
            j = 3

            ' Example: records in the order executable, Update_c.exe, B000_070.pdf put
            ' Update_c.exe into slot 1 and the executable into slot 2. Both came from the wrong
            ' position, so result becomes True, and the pdf goes to slot 3. If several records
            ' match the same slot, the last one wins.
            For i = 1 To c
                If ldFile(i).Filename.Contains("Update_c.exe") Then
                    myFile(1).Filename = ldFile(i).Filename
                    myFile(1).ActVer = ldFile(i).ActVer
                    myFile(1).PreVer = ldFile(i).PreVer
                    myFile(1).NewVer = ldFile(i).NewVer
                    myFile(1).Downloaded = ldFile(i).Downloaded
                    If i <> 1 Then
                        result = True
                    End If
                ElseIf Not update_c_found And ldFile(i).Filename.Contains("Update.exe") Then
                    myFile(1).Filename = "Update_c.exe"
                    myFile(1).ActVer = ldFile(i).ActVer
                    myFile(1).PreVer = ldFile(i).PreVer
                    myFile(1).NewVer = ldFile(i).NewVer
                    myFile(1).Downloaded = 0

                    result = True
                ElseIf ldFile(i).Filename.Contains(myExeName & ".exe") Then
                    myFile(2).Filename = ldFile(i).Filename
                    myFile(2).ActVer = ldFile(i).ActVer
                    myFile(2).PreVer = ldFile(i).PreVer
                    myFile(2).NewVer = ldFile(i).NewVer
                    myFile(2).Downloaded = ldFile(i).Downloaded
                    If i <> 2 Then
                        result = True
                    End If
                ElseIf Not (ldFile(i).Filename.Contains("Update.exe") Or ldFile(i).Filename.Contains("Update_c.exe")) Then
                    myFile(j).Filename = ldFile(i).Filename
                    myFile(j).ActVer = ldFile(i).ActVer
                    myFile(j).PreVer = ldFile(i).PreVer
                    myFile(j).NewVer = ldFile(i).NewVer
                    myFile(j).Downloaded = ldFile(i).Downloaded
                    j = j + 1
                End If
            Next i

            ' j is one past the last packed slot. The count therefore includes both reserved slots
            ' and is at least 2 even when neither the updater nor the executable was listed.
            last_myFile = j - 1
            If c <> last_myFile Then
                c = last_myFile
                result = True
            End If
            ' Makes slot 2 name this executable and carry cApp_Release even when no record matched
            ' it.
            If Not myFile(2).Filename.Contains(myExeName & ".exe") Then
                myFile(2).Filename = myExeName & ".exe"
                result = True
            End If
            If myFile(2).ActVer <> cApp_Release Then
                myFile(2).ActVer = cApp_Release
                result = True
            End If
        Catch ex As Exception
            Update_Read_File = False
            result = False
        Finally
            If Reader IsNot Nothing Then Reader.Close()
            If Stream IsNot Nothing Then Stream.Close()
        End Try

        ' This runs after the streams are closed in Finally, since Update_Write_File deletes and
        ' recreates the same file.
        If result Then
            Update_Write_File()
        End If
    End Function

    ''' <summary>
    ''' Writes the whole catalogue from myFile and last_myFile, stamping last_update with the
    ''' current time first. On failure it shows a message box and leaves Update_modified unchanged.
    ''' </summary>
    Public Sub Update_Write_File()
        Dim FileName As String = myPath & "Update.dat"
        Dim Stream As System.IO.FileStream = Nothing
        Dim i As Integer
        Dim Writer As System.IO.BinaryWriter = Nothing

        Try
            last_update = Now
            ' Deleting first matters because OpenOrCreate does not shorten an existing file.
            ' Leftover bytes from a longer catalogue would extend Stream.Length and be read back
            ' as extra records.
            If System.IO.File.Exists(myPath & "Update.dat") Then
                System.IO.File.Delete(myPath & "Update.dat")
            End If
            Stream = New System.IO.FileStream(FileName, System.IO.FileMode.OpenOrCreate)
            Writer = New System.IO.BinaryWriter(Stream)
            ' last_myFile is a Short, so it is written as the two-byte Int16 that Update_Read_File
            ' reads back.
            Writer.Write(last_myFile)
            Writer.Write(last_update.ToOADate)
            Writer.Write(use_ftp)
            ' Strings are written in UTF-8 with a length prefix. With one byte per character, 24
            ' characters plus the prefix end at byte 37, inside the 64-byte header.
            Writer.Write(Left(generation, 24))
            Stream.Position = 64
            ' The intranet string has the 256 bytes from offset 64 up to the first record at 320.
            Writer.Write(Left(intranet, 126))
            For i = 1 To last_myFile
                ' Setting the position before each record places record i at (i+4)*64 no matter
                ' how long the previous strings were.
                Stream.Position = (i + 4) * 64
                'Update 
                Writer.Write(myFile(i).ActVer)
                Writer.Write(myFile(i).PreVer)
                Writer.Write(myFile(i).NewVer)
                Writer.Write(myFile(i).Downloaded)

                ' Filenames are cut to 24 characters. At one byte per character they then fit in
                ' the 52 bytes left in the record after its 12-byte offset.
                Stream.Position = 12 + ((i + 4) * 64)
                Writer.Write(Left(myFile(i).Filename, 24))
            Next i
            ' Cleared only after every field was written without an exception.
            Update_modified = False

        Catch ex As Exception
            MsgBox("Update.dat" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If Writer IsNot Nothing Then Writer.Close()
            If Stream IsNot Nothing Then Stream.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills myFile with the default catalogue and sets the header fields and last_myFile, but
    ''' writes nothing to disk. Update_Read saves the result with Update_Write_File.
    ''' </summary>
    Public Function Update_Setup_NewFile() As Boolean
        Dim a As Short = 0

        last_update = Now
        use_ftp = 1
        intranet = ""
        generation = "TELTEFEN_7"

        'Update
        a += 1
        myFile(a).ActVer = 9009
        myFile(a).Filename = "Update_c.exe"
        'TELTEFEN
        a += 1
        myFile(a).ActVer = 9746
        ' Update_Read_File recognises slot 2 only by myExeName & ".exe". With a different assembly
        ' name it treats this entry as an ordinary file and writes its own executable name and
        ' version into slot 2.
        myFile(a).Filename = "TELTEFEN.exe"

        a += 1
        myFile(a).ActVer = 9488
        myFile(a).Filename = Help_Manual_D

        a += 1
        myFile(a).ActVer = 9488
        myFile(a).Filename = Help_Manual_E

        a += 1
        myFile(a).ActVer = 9473
        myFile(a).Filename = Help_Annex_D

        a += 1
        myFile(a).ActVer = 9473
        myFile(a).Filename = Help_Annex_E

        a += 1
        myFile(a).ActVer = 2307
        myFile(a).Filename = "TELTEFEN7_E.rtf"

        a += 1
        myFile(a).ActVer = 2307
        myFile(a).Filename = "TELTEFEN7_D.rtf"

        a += 1
        myFile(a).ActVer = 2307
        myFile(a).Filename = "SimCurve.dat"

        ' The count follows from the entries added, nine here, so adding an entry needs no other
        ' change.
        last_myFile = a

        ' Only ActVer and Filename get values above. PreVer, NewVer and Downloaded are reset here
        ' so values left from an earlier read do not carry into the defaults.
        For a = 1 To last_myFile
            myFile(a).NewVer = 0
            myFile(a).PreVer = 0
            myFile(a).Downloaded = 0
        Next

    End Function
End Module
