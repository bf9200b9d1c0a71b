Option Strict On
Option Explicit On
Option Compare Binary


Imports System.IO
Imports VB = Microsoft.VisualBasic

Module K_USER

#Region "USER Data"

    'USER.DAT  VERSION  7.0.0.0.0
    Public Structure UserStruct
        Public audit As Boolean     'true if allowed in list
        Public activated As Boolean   'true if user may login
        Public automatic As Boolean   'true if power could be changed automatically
        Public status As Short    'user new=10,  -  active=20   - inactive=30
        Public power As Short     'user activated=20,  -  inactive(reset)=0
        Public spare_1 As Double 'in case of future needs 
        Public spare_2 As Double 'in case of future needs
        Public coCode As Integer   'Company Code- off module may be not accessible
        Public password As String
        Public username As String
        Public signature As String 'our company only with logo
    End Structure

    ''' <summary>
    ''' Each member is the value kept in UserStruct.power. AccessRight turns it into a row of AR in
    ''' the order of the iSetup to iViewer constants, so pSupervisor (20) reads row 3.
    ''' </summary>
    Public Enum power As Short
        pSetup = 50
        pAdministrator = 40
        pService = 30
        pSupervisor = 20
        pOperator = 15
        pViewer = 10
    End Enum

    ''' <summary>
    ''' Each member is used as the column index of AR in AccessRight. Default_AccessRights fills
    ''' columns 1 to 8, and USER_Write persists columns 0 to 31.
    ''' </summary>
    Public Enum task As Short
        Setup = 0
        NewTests = 1
        Filemanager = 2
        TableModification = 3
        TestConditions = 4
        SystemSettings = 5
        SoftwareUpdate = 6
        UserManagement = 7
        AccessRights = 8
    End Enum

    ''' <summary>
    ''' These are row indices into AR, in the same order that AccessRight uses when it maps a power
    ''' value to a row.
    ''' </summary>
    Public Const iSetup As Short = 0
    Public Const iAdministrator As Short = 1
    Public Const iService As Short = 2
    Public Const iSupervisor As Short = 3
    Public Const iOperator As Short = 4
    Public Const iViewer As Short = 5

    Public Const cDemo As Short = 1
    Public Const cNormal As Short = 2
    Public Const cExpired As Short = 3
    Public Const cDemo_days As Integer = 14 'due to registration

    ''' <summary>
    ''' USER_Write forces USER.dat to exactly this many bytes, and USER_Read_File rejects any file
    ''' of another length. Every fixed offset used below, up to the last byte at 8999, must stay
    ''' inside it.
    ''' </summary>
    Public Const USER_length As Integer = 9000    'do NOT modify !!!
    ''' <summary>
    ''' These are the status codes kept in UserStruct.status. USER_Read_File and Clear_all_users set
    ''' cUserNew, cUserActive and cUserInactive, and a cleared slot gets 0.
    ''' </summary>
    Public Const cUserNew As Short = 10
    Public Const cUserNewPassword As Short = 11
    Public Const cUserConfirmPassword As Short = 12
    Public Const cUserActive As Short = 20
    Public Const cUserInactive As Short = 30

    ''' <summary>
    ''' The first four bytes of USER.dat. USER_Write fills it with the byte sum of the rest of the
    ''' image, and USER_Read_File recomputes that sum to compare against it.
    ''' </summary>
    Public usrChecksum As Integer
    Public usrVer As Integer
    Public usrCoCode As Integer 'Company Code
    Public usrLogin As Integer

    Public HelpLang As Integer
    Public InterfaceNo As Integer 'COM driver
    Public COM_Mode As Integer
    Public COM_No As Integer

    Public RepMskCol As Integer
    Public RepVarCol As Integer
    Public RepErrCol As Integer
    Public MarginsTop As Integer
    Public MarginsLeft As Integer
    Public MarginsRight As Integer
    Public MarginsBottom As Integer
    Public reg_status As Short
    Public registered As Short
    Public installed As Date

    Public Last_Pu As Single
    Public Last_Tu As Single
    Public RecFactor As Short
    Public Sensor As Short
    Public Vessel As Short

    Public Vessel_serial As Integer
    Public Vessel_unit As Integer
    Public Vessel_date As Date
    Public Ctrlsys_serial As Integer
    Public Ctrlsys_unit As Integer
    Public Ctrlsys_date As Date

    Public TextCode As Short
    Public DataCode As Short
    Public AddHeader As Boolean
    Public MainTop As Integer
    Public MainLeft As Integer
    Public Show_dPdt As Boolean

    Public nozzle As String
    Public origin As String
    Public ctrlsys As String
    Public igniters As String
    Public Plant As String
    Public sSite As String
    Public sIdty As String 'reserve

    Public DefFile As String
    Public DefPath As String
    Public RepFile As String
    Public RepPath As String
    Public ExpFile As String
    Public ExpPath As String
    Public ProcFile As String
    Public ProcPath As String

    Public USER_modified As Boolean


    'Access Rigths 
    Public AR(8, 32) As Boolean 'Power,Task
    ''' <summary>
    ''' The working copy of a single account. allUser_copy_to_myUser and myUser_copy_to_allUser move
    ''' it to and from allUser, and USER_Write checks its power.
    ''' </summary>
    Public myUser As UserStruct
    Public myUser_index As Byte
    ''' <summary>
    ''' There are ten account slots. Slot i is stored at offset 6000 + 200*i in USER.dat, so slot 9
    ''' starts at 7800.
    ''' </summary>
    Public allUser(9) As UserStruct
    Public BelnonorAG, Autostart As Boolean
    '        my personalized package

    Private fms As FileStream
    ''' <summary>
    ''' These streams are shared with the helpers. fsr and r belong to USER_Read_File and
    ''' Read_String, and ms and w belong to USER_Write and Write_String. The helpers only work while
    ''' their parent routine has the streams open.
    ''' </summary>
    Private fsr As FileStream
    Private ms As MemoryStream
    Private w As BinaryWriter
    Private r As BinaryReader

#End Region

#Region "USER Program"

    Public Const forEver As Date = #2/24/1947#

    ''' <summary>
    ''' Returns True only when an existing USER.dat passes all checks in USER_Read_File. Every other
    ''' branch, including a successful import of an older file, rebuilds the defaults, writes a new
    ''' USER.dat and returns False.
    ''' </summary>
    Public Function USER_Read() As Boolean
        Try
            BelnonorAG = False
            USER_Read = False
            USER_modified = False

            ' The files are tried in order: the current format first, then the two older formats.
            ' The first file found decides the branch, and the other files are not looked at.
            If System.IO.File.Exists(myPath + "USER.dat") Then
                If USER_Read_File() = True Then USER_Read = True : Exit Function
                ' The defaults are loaded before writing, so the replacement file starts from a
                ' known state and not from whatever the failed read left in the globals.
                USER_Default() : USER_Write()   'file is corrupted,  default values, write file

            ElseIf System.IO.File.Exists(myPath + "TELTEFEN.USR") Then 'from old file
                ' Defaults come first so that any field the old file lacks keeps a sane value.
                ' USER_Write then saves the merged result in the new format.
                USER_Default()
                If USER_Read_OldFile() = True Then MsgBox("'TELTEFEN.usr'  updated to  'USER.dat'  ", MsgBoxStyle.Information)
                USER_Write()

            ElseIf System.IO.File.Exists(myPath + "KSEPDEF.USR") Then 'from more older file
                USER_Default()
                If USER_Read_VeryOldFile() = True Then MsgBox("'KSEPDEF.usr'  updated to  'USER.dat'  ", MsgBoxStyle.Information)
                USER_Write()

            Else
                ' When no user file exists at all, a default USER.dat is created.
                USER_Default() : USER_Write()
            End If
        Catch ex As Exception
            MsgBox("USER_Read" & vbNewLine + vbNewLine + ex.ToString, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Builds the whole 9000-byte image in a MemoryStream and then copies it into USER.dat with one
    ''' WriteTo call. Fields are positioned by fixed offsets, which must match USER_Read_File byte
    ''' for byte.
    ''' </summary>
    Public Sub USER_Write()
        'if user = new then password is unchanged ==> CONFIRM PASSWORD 

        'Prepare Memory file and open io file and memostream and write in memory  
        '   write in memory
        '   open io stream
        '   copy memory file in io file
        ' then close FileStream and MemoStream when naturally or in case of error.

        Dim iUser, ic As Integer
        Dim iPointer As Integer
        Dim i As Long

        ' When the current user's power is pViewer, nothing is saved and USER_modified keeps its
        ' value.
        If myUser.power = power.pViewer Then Exit Sub
        Dim sFile As String = myPath + "USER.dat"
        fms = Nothing : ms = Nothing : w = Nothing

        Try
            'Create File or Overwrite  (open, expand file)
            If System.IO.File.Exists(sFile) AndAlso (System.IO.File.GetAttributes(sFile) And FileAttributes.ReadOnly) <> 0 Then
                System.IO.File.SetAttributes(sFile, System.IO.File.GetAttributes(sFile) And Not FileAttributes.ReadOnly)
            End If
            ' OpenOrCreate keeps an existing file. Its length is then forced to USER_length, which
            ' the reader requires.
            fms = New FileStream(sFile, FileMode.OpenOrCreate)  'open io file
            ms = New MemoryStream(USER_length)     'open memory file length=fix for UserFile
            w = New BinaryWriter(ms)
            ' A shorter or longer file is resized here. The later WriteTo overwrites all 9000
            ' bytes from offset 0.
            If fms.Length <> USER_length Then fms.SetLength(USER_length) 'control lenght

            'start Writing in memory file
            '************************************************
            usrVer = 7000
            ' The current machine's code is stored with the data. USER_Read_File compares it with
            ' a freshly computed code and rejects the file on a mismatch.
            usrCoCode = Code_Computername()

            '-----------01 Version-----------------
            w.Write(usrChecksum)
            w.Write(usrVer)
            w.Write(usrCoCode)
            w.Write(usrLogin)
            w.Write(HelpLang)
            w.Write(InterfaceNo)
            w.Write(COM_Mode)
            w.Write(COM_No)
            w.Write(RepMskCol)
            w.Write(RepVarCol)
            w.Write(RepErrCol)
            w.Write(MarginsTop)
            w.Write(MarginsLeft)
            w.Write(MarginsRight)
            w.Write(MarginsBottom)
            w.Write(reg_status)
            w.Write(registered)
            ' Dates are stored as OLE Automation doubles, and USER_Read_File converts them back
            ' with Date.FromOADate.
            w.Write(installed.ToOADate)
            w.Write(Last_Pu)
            w.Write(Last_Tu)
            w.Write(RecFactor)
            w.Write(Sensor)
            w.Write(Vessel)
            w.Write(Vessel_serial)
            w.Write(Vessel_unit)
            w.Write(Vessel_date.ToOADate)
            w.Write(Ctrlsys_serial)
            w.Write(Ctrlsys_unit)
            w.Write(Ctrlsys_date.ToOADate)

            w.Write(TextCode)
            w.Write(DataCode)
            ' CShort turns True into -1 and False into 0. The reader's CBool maps any non-zero
            ' value back to True.
            w.Write(CShort(AddHeader))
            w.Write(MainTop)
            w.Write(MainLeft)
            w.Write(CShort(Show_dPdt))

            'Strings Sharing
            Write_String(200, 48, nozzle)
            Write_String(300, 48, origin)
            Write_String(400, 48, ctrlsys)
            Write_String(500, 48, igniters)

            ' These slots are 250 bytes apart and allow up to 123 characters. The path slots below
            ' are 500 bytes apart and allow up to 248 characters.
            Write_String(750, 123, Plant)
            Write_String(1000, 123, sSite)
            Write_String(1250, 123, sIdty)
            ' With the length prefix, a 248-character ASCII string needs 250 bytes, which fits in
            ' the 500-byte spacing between these slots.
            Write_String(1500, 248, DefFile) ' now  with disk and path
            Write_String(2000, 248, DefPath)
            Write_String(2500, 248, RepFile)
            Write_String(3000, 248, RepPath)
            Write_String(3500, 248, ExpFile)
            Write_String(4000, 248, ExpPath)
            Write_String(4500, 248, ProcFile)
            Write_String(5000, 248, ProcPath)

            '-----------------------------------------
            For iUser = 0 To 9
                iPointer = 6000 + (iUser * 200)
                ms.Position = iPointer
                w.Write(allUser(iUser).audit)
                w.Write(allUser(iUser).activated)
                w.Write(allUser(iUser).automatic)
                w.Write(allUser(iUser).status)
                w.Write(allUser(iUser).power)
                w.Write(allUser(iUser).spare_1)
                w.Write(allUser(iUser).spare_2)
                w.Write(allUser(iUser).coCode)
                ' The second argument is the shared constant cDemo_days, so passwords are cut to
                ' 14 characters before they are stored.
                Write_String(iPointer + 32, cDemo_days, allUser(iUser).password)
                Write_String(iPointer + 64, 30, allUser(iUser).username)
                Write_String(iPointer + 128, 30, allUser(iUser).signature)
            Next

            '-----------08 Access Rights-----------------
            ms.Position = 8000
            For iUser = 0 To 7
                For ic = 0 To 31
                    w.Write(AR(iUser, ic))
                Next
            Next

            '-----------reserve--------
            ms.Position = 8999
            ' Writing the last byte at 8999 makes the MemoryStream exactly USER_length long, even
            ' though the areas before it have gaps.
            w.Write(True)
            '*******************************************


            'start Writing in io file
            'if w.close then memory file is destroied
            usrChecksum = 0
            ' Bytes 0 to 3 hold the checksum itself, so the sum starts at offset 4. The reader's
            ' loop uses the same start and the same inclusive upper bound, so both sums agree only
            ' while the two loops stay identical.
            ms.Position = 4
            For i = 4 To ms.Length
                usrChecksum += ms.ReadByte
            Next
            ' The computed sum overwrites the placeholder at offset 0 without changing the stream
            ' length.
            ms.Position = 0
            w.Write(usrChecksum)

            '------------------------------
            ms.WriteTo(fms)  'next i/o
            ' Cleared only after the image has reached the file. The Catch path sets the flag
            ' instead, so callers can see that the settings are still unsaved.
            USER_modified = False    'no more modified, you must write before exit 

        Catch ex As Exception
            USER_modified = True 'can't write 
            MsgBox("USER_Write" & vbNewLine + vbNewLine + ex.ToString, MsgBoxStyle.Exclamation)

        Finally
            ' The writer is closed before its MemoryStream, and the file is closed last. Each
            ' object is checked, because the Try can fail before they are created.
            If w IsNot Nothing Then w.Close()
            If ms IsNot Nothing Then ms.Close()
            If fms IsNot Nothing Then fms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads every setting, the ten accounts and the access rights from USER.dat. It then
    ''' normalises the accounts and validates the machine code and the checksum. It returns True
    ''' only when the file has the exact length, belongs to this computer and has a matching sum.
    ''' Otherwise it resets the accounts and clears usrLogin.
    ''' </summary>
    Private Function USER_Read_File() As Boolean
        Dim sFile As String = myPath + "USER.dat"
        Dim bRead As Boolean
        Dim iUser, ic As Integer
        Dim iPointer As Integer
        Dim i, Flen As Long
        Dim sumCheck As Integer
        Dim sPlant As String

        bRead = False
        Try
            fsr = Nothing
            r = Nothing
            ' The file is opened read-only, so reading never changes it. The repair path in
            ' USER_Read rewrites it through USER_Write.
            fsr = New FileStream(sFile, FileMode.Open, FileAccess.Read)  'now open for read only
            Flen = fsr.Length
            r = New BinaryReader(fsr)

            ' A file of any other length skips all parsing. bRead then stays False and the
            ' corrupted branch below runs.
            If Flen = USER_length Then

                '----------------version 7.0.0.0.0 ------------
                '-----------01 Version-----------------
                usrChecksum = r.ReadInt32
                ' The fields are read in exactly the order and with exactly the types that
                ' USER_Write uses. Changing either side alone shifts every later value.
                usrVer = r.ReadInt32
                usrCoCode = r.ReadInt32
                usrLogin = r.ReadInt32

                HelpLang = r.ReadInt32
                InterfaceNo = r.ReadInt32
                COM_Mode = r.ReadInt32
                COM_No = r.ReadInt32
                RepMskCol = r.ReadInt32
                RepVarCol = r.ReadInt32
                RepErrCol = r.ReadInt32
                MarginsTop = r.ReadInt32
                MarginsLeft = r.ReadInt32
                MarginsRight = r.ReadInt32
                MarginsBottom = r.ReadInt32
                reg_status = r.ReadInt16
                registered = r.ReadInt16
                ' The dates come back from the OLE Automation doubles that USER_Write stored.
                installed = Date.FromOADate(r.ReadDouble)
                Last_Pu = r.ReadSingle
                Last_Tu = r.ReadSingle
                RecFactor = r.ReadInt16
                Sensor = r.ReadInt16
                Vessel = r.ReadInt16
                Vessel_serial = r.ReadInt32
                Vessel_unit = r.ReadInt32
                Vessel_date = Date.FromOADate(r.ReadDouble)
                Ctrlsys_serial = r.ReadInt32
                Ctrlsys_unit = r.ReadInt32
                Ctrlsys_date = Date.FromOADate(r.ReadDouble)

                TextCode = r.ReadInt16
                DataCode = r.ReadInt16
                ' A stored -1 or any other non-zero short gives True.
                AddHeader = CBool(r.ReadInt16)
                MainTop = r.ReadInt32
                MainLeft = r.ReadInt32
                Show_dPdt = CBool(r.ReadInt16)

                'Strings Sharing
                nozzle = Read_String(200)
                ' Each Read_String seeks to the same fixed offset that USER_Write used, so a wrong
                ' string length cannot shift the next field.
                origin = Read_String(300)
                ctrlsys = Read_String(400)
                igniters = Read_String(500)

                Plant = Read_String(750)
                sSite = Read_String(1000)
                sIdty = Read_String(1250)
                DefFile = Read_String(1500) ' now  with disk and path
                DefPath = Read_String(2000)
                RepFile = Read_String(2500)
                RepPath = Read_String(3000)
                ExpFile = Read_String(3500)
                ExpPath = Read_String(4000)
                ProcFile = Read_String(4500)
                ProcPath = Read_String(5000)

                ' The stream is repositioned at each record start (6000 + 200*i), matching the
                ' writer's layout.
                For iUser = 0 To 9
                    iPointer = 6000 + (iUser * 200)
                    fsr.Position = iPointer
                    allUser(iUser).audit = r.ReadBoolean
                    allUser(iUser).activated = r.ReadBoolean
                    allUser(iUser).automatic = r.ReadBoolean
                    allUser(iUser).status = r.ReadInt16
                    allUser(iUser).power = r.ReadInt16
                    allUser(iUser).spare_1 = r.ReadDouble
                    allUser(iUser).spare_2 = r.ReadDouble
                    allUser(iUser).coCode = r.ReadInt32
                    ' The password is read back in full. Its 14-character limit was applied only
                    ' when it was written.
                    allUser(iUser).password = Read_String(iPointer + 32)
                    allUser(iUser).username = Read_String(iPointer + 64)
                    allUser(iUser).signature = Read_String(iPointer + 128)
                Next

                'default setup  - base downLoad functionality  
                allUser(0).audit = True
                ' Slot 0 is rebuilt after every load, whatever the file contained, so the setup
                ' account always has fixed credentials and the current machine's code.
                allUser(0).activated = True
                allUser(0).automatic = True
                allUser(0).status = cUserActive
                allUser(0).power = power.pSetup
                allUser(0).coCode = Code_Computername()
                allUser(0).password = "TELTEFEN"
                allUser(0).username = "New"
                allUser(0).signature = "Belnonor AG"
                'second user 
                If allUser(1).username <> "" And allUser(1).signature <> "" Then
                    ' When slot 1 has both a username and a signature, it is forced to an active,
                    ' audited Administrator.
                    allUser(1).activated = True
                    allUser(1).power = power.pAdministrator
                    allUser(1).status = cUserActive
                    allUser(1).audit = True
                End If
                'other users 
                For iUser = 2 To 9
                    ' Accounts 2 to 9 are checked in order. A missing name or signature disables
                    ' the account, an empty password marks it new and unaudited, and an active
                    ' account becomes audited. Any other status is left as read.
                    If allUser(iUser).username = "" Or allUser(iUser).signature = "" Then
                        allUser(iUser).activated = False
                        allUser(iUser).power = 0
                        allUser(iUser).status = cUserInactive
                        allUser(iUser).audit = False
                    ElseIf allUser(iUser).password = "" Then
                        allUser(iUser).status = cUserNew
                        allUser(iUser).audit = False
                    ElseIf allUser(iUser).status = cUserActive Then
                        allUser(iUser).audit = True
                    End If
                Next

                ' These defaults for rows 0 and 1 are replaced straight away by the values read
                ' from offset 8000.
                AR(0, 8) = True : AR(0, 7) = True
                AR(1, 8) = True : AR(1, 7) = True
                ' Inside this block the length has already been checked, so this test always
                ' holds.
                If Flen = USER_length Then 'access rights 
                    fsr.Position = 8000
                    For iUser = 0 To 7
                        For ic = 0 To 31
                            AR(iUser, ic) = r.ReadBoolean
                        Next
                    Next
                End If
                '******************************************
                sumCheck = 0
                ' The sum covers offset 4 to the end with the same bounds as USER_Write. A file of
                ' all zero bytes gives a small constant sum that will not match a real checksum.
                fsr.Position = 4
                For i = 4 To Flen
                    sumCheck += fsr.ReadByte
                Next

                ' bRead means only that the layout was parsed. The machine and checksum tests
                ' below still decide the result.
                bRead = True
            End If

            ' The machine check comes before the checksum. A file copied from another computer is
            ' reported as foreign even when its sum is valid.
            If bRead And Not Decode_Computername(usrCoCode) Then
                USER_Read_File = False 'file from an other computer 
                Clear_all_users()
                usrLogin = 0
                MsgBox("'USER.dat'  belongs to an other computer ! " _
                       & vbNewLine + vbNewLine + "TELTEFEN creates a new file ... please register. ", MsgBoxStyle.Exclamation)

            ElseIf bRead And usrChecksum = sumCheck Then
                ' After a good read, the plant name is upper-cased with spaces removed. When it is
                ' longer than 8 characters and contains the fixed token, the first flag declared
                ' with Autostart is set.
                USER_Read_File = True
                ' Trim first and then the length test, so a name such as "  ab cd efg  " becomes
                ' "AB CD EFG" (9 characters). That passes the test, and the spaces are removed
                ' only after that.
                sPlant = Plant.Trim.ToUpperInvariant
                If Len(sPlant) > 8 Then
                    sPlant = sPlant.Replace(" ", "")
                    If InStr(sPlant, "CESANAAG") > 0 Then BelnonorAG = True
                End If

            Else
                ' A wrong length or a bad checksum ends here. The accounts are reset, but the
                ' other settings keep whatever was read.
                USER_Read_File = False 'file manipulated 
                Clear_all_users()
                usrLogin = 0
                MsgBox("'USER.dat'  corrupted or manipulated !" _
                       & vbNewLine + vbNewLine + "TELTEFEN creates a new file ... please proceed to settings", MsgBoxStyle.Exclamation)
            End If

            ' Runs on every branch that gets this far. An install date earlier than the fixed
            ' cutoff is replaced with the current time, and the program is put back into demo
            ' registration.
            If installed < #1/1/2007# Then installed = Now : registered = cDemo

        Catch ex As Exception
            USER_Read_File = False
            MsgBox("USER_Read_File" & vbNewLine + vbNewLine + ex.ToString, MsgBoxStyle.Exclamation)

        Finally
            If r IsNot Nothing Then r.Close()
            If fsr IsNot Nothing Then fsr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Places one length-prefixed string at a fixed offset of the image in ms. Text longer than
    ''' maxlen characters is cut, so a 60-character value in a 48-character slot keeps its first 48
    ''' characters.
    ''' </summary>
    Private Sub Write_String(ByVal position As Integer, ByVal maxlen As Integer, ByVal myString As String)
        If FailNo <> 0 Then Exit Sub
        Try
            ' Nothing is stored as an empty string, which writes a single zero-length prefix byte.
            If myString Is Nothing Then myString = ""
            ms.Position = position
            If myString.Length > maxlen Then
                w.Write(myString.Substring(0, maxlen))
            Else
                w.Write(myString)
            End If

        Catch ex As Exception
            ' After one failure, FailNo stays non-zero, and both string helpers return at once
            ' until it is cleared.
            FailNo = Err.Number
            MsgBox("Unexpected error " + vbNewLine + vbNewLine + ex.Message, MsgBoxStyle.Exclamation, "USER.dat:  Write_String")
        End Try
    End Sub

    ''' <summary>
    ''' Seeks fsr to the offset and reads one length-prefixed string through r. It works only while
    ''' USER_Read_File has both open, and it returns "" when FailNo is already set or the read
    ''' fails.
    ''' </summary>
    Private Function Read_String(ByVal position As Integer) As String
        Read_String = ""
        If FailNo <> 0 Then Exit Function
        Try
            fsr.Position = position
            ' A slot that was never written holds a zero length byte, which reads as "".
            Read_String = r.ReadString
            If Read_String Is Nothing Then Read_String = ""
        Catch ex As Exception
            FailNo = Err.Number
            MsgBox("Unexpected error " + vbNewLine + vbNewLine + ex.Message, MsgBoxStyle.Exclamation, "USER.dat:  Read_String")
        End Try
    End Function

    'versione base  (5.1.0.168)
    Private Function USER_Read_OldFile() As Boolean
        ' Imports the older text file, whose lines take the form "KEY::value". Known keys fill the
        ' globals, and values are clamped to valid ranges. The old file is deleted unless it is
        ' read-only. It returns True only when a VERSION line was present, and it always resets
        ' the accounts, the access rights and the demo registration.
        Dim sFile As String = myPath + "TELTEFEN.USR"
        Dim iFile As Integer
        Dim fIndex As Integer
        Dim igErFile As String = ""
        Dim itmp As String = ""
        Dim sKey, sExpr As String
        Dim sWarningKey As String

        Try
            sWarningKey = ""
            ' FreeFile supplies an unused file number for the Visual Basic file functions below.
            iFile = FreeFile()
            FileOpen(iFile, sFile, OpenMode.Input)
            If Err.Number = 0 Then
                Do While Not EOF(iFile)
                    Input(iFile, itmp)
                    ' The "::" separator splits each line. "LAB::X1" has length 7 with the
                    ' separator at 4, so the key is the first 3 characters and the value is the
                    ' last 7-4-1 = 2 characters, "X1".
                    fIndex = InStr(itmp, "::")
                    If fIndex > 0 Then
                        sKey = UCase(Left$(itmp, fIndex - 1))
                        sExpr = Trim(Right$(itmp, Len(itmp) - fIndex - 1))
                        ' Input stops at commas, so the old file stored commas as "¦". They are
                        ' turned back here, which makes "North¦Line" become "North,Line".
                        sExpr = Replace(sExpr, "¦", ",")

                        Select Case sKey
                            Case "VERSION" : sWarningKey = sExpr
                            Case "PLANT" : Plant = sExpr
                            Case "LAB" : sSite = sExpr
                            Case "HELPLANG" : igErFile = sExpr
                            Case "COMMPORT" : COM_Port = sExpr
                            ' A non-numeric value makes CInt throw, which sends the whole import
                            ' to the Catch path.
                            Case "COMMODE" : COM_Mode = CInt(sExpr)
                            Case "DEFPATH" : DefPath = sExpr
                            Case "ACTIVEFILE" : DefFile = sExpr

                            Case "SENSTYPE" : Sensor = CShort(sExpr)
                            Case "VESTYPE" : Vessel = CShort(sExpr)
                            Case "AMBPRESS" : Last_Pu = CShort(sExpr)
                            Case "AMBTEMP" : Last_Tu = CShort(sExpr)
                            Case "RECFACTOR" : RecFactor = CShort(sExpr)
                        End Select
                    End If
                Loop
            End If

            FileClose(iFile)

            ' The port text is parsed after the loop. "COM3" gives COM_No 3, text with "--"
            ' selects InterfaceNo 0, and anything else keeps port 1 on interface 1.
            COM_No = 1
            InterfaceNo = 1
            If Len(COM_Port) > 0 Then
                If InStr(COM_Port, "COM") > 0 Then
                    COM_No = CShort(Replace(COM_Port, "COM", ""))
                ElseIf InStr(COM_Port, "--") > 0 Then
                    InterfaceNo = 0
                End If
            End If
            COM_Port = "COM" & COM_No
            ' Out-of-range values fall back to fixed defaults. For example, an ambient pressure of
            ' 500 becomes 1013 and a recovery factor of 20 becomes 200.
            If COM_Mode < 0 Then COM_Mode = 0
            If COM_Mode > 2 Then COM_Mode = 0
            If Sensor > 1 Then Sensor = 0
            If Sensor < 0 Then Sensor = 0
            If Vessel > 1 Then Vessel = 0
            If Vessel < 0 Then Vessel = 0
            If Last_Pu > 2000 Then Last_Pu = 1013
            If Last_Pu < 800 Then Last_Pu = 1013
            If Last_Tu > 50 Then Last_Tu = 20
            If Last_Tu < 5 Then Last_Tu = 20
            If RecFactor > 1000 Then RecFactor = 200
            If RecFactor < 50 Then RecFactor = 200
            sIdty = ""
            HelpLang = 0
            ' The help language is 1 when the old value contains "GERM" in any case, and 0
            ' otherwise.
            If InStr(igErFile.ToUpperInvariant, "GERM") > 0 Then HelpLang = 1
            Vessel_serial = 0
            Vessel_unit = 0
            igniters = "Sobbe"
            nozzle = "rebound"

            ' A read-only legacy file is kept, so USER_Read will find and import it again if
            ' USER.dat is ever missing.
            If (IO.File.GetAttributes(sFile) And FileAttributes.ReadOnly) = 0 Then
                IO.File.Delete(sFile)
            End If

            ' Only the presence of a VERSION line decides the result, not how many keys were
            ' recognised.
            USER_Read_OldFile = (sWarningKey <> "")

            ' Old files carry no rights or accounts, so both are rebuilt from defaults and nobody
            ' stays logged in.
            Default_AccessRights()
            Clear_all_users()
            usrLogin = 0

            registered = cDemo : installed = Now

        Catch ex As Exception
            USER_Read_OldFile = False
            If iFile > 0 Then FileClose(iFile)
            MsgBox("USER_Read_TELTEFEN.USR" + vbNewLine + vbNewLine + ex.ToString, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Imports the oldest format, a file of comma-separated fields read by position. Most slots are
    ''' skipped into sDummy, and fields after the eleventh are optional. The values are then clamped
    ''' and defaulted in the same way as in USER_Read_OldFile, and the accounts and rights are
    ''' reset.
    ''' </summary>
    Private Function USER_Read_VeryOldFile() As Boolean
        Dim sFile As String = myPath + "KSEPDEF.USR"
        Dim iFile As Integer
        Dim sDummy As String = ""
        Dim sPumpGain As String = "", sFromHelp As String = ""
        Dim sWarningKey As String = ""

        '   1 S/N verbindung
        '   2 Plant
        '   3 Laboratorium
        '   4 Sprache für Hilfe
        '   5 Com Interface
        '   6 Def-Pfad
        '   7 Def-File
        '   8  --
        '   9 Pump Gain          SensType   up(0)
        '  10   --                           dwn(1)
        '  11  Recovery-Faktor     VesselType up(0)
        '  12  Sensor typ                         dwn(1)
        '  13  --                                 mid(2)
        '  14 COM-Mode            Pumptype    STANDARD(0)
        '  15   --                           BANG-BANG(1)
        '  16 Vessel type
        '  17 shot manager
        '  18  --
        '  19 Ambient pressure
        '  20 Ambient temp
        '----------------------------

        Try
            ' The Visual Basic file functions need an unused file number, which FreeFile supplies.
            iFile = FreeFile()
            FileOpen(iFile, sFile, OpenMode.Input)
            If Err.Number = 0 Then

                ' The fields must be consumed in file order. Each skipped slot still needs its own
                ' Input call, or every later field shifts by one.
                Input(iFile, sDummy)
                Input(iFile, Plant)
                Input(iFile, sSite)
                Input(iFile, sDummy)
                Input(iFile, DefPath)
                Input(iFile, sDummy)
                Input(iFile, DefFile)
                Input(iFile, sDummy)
                Input(iFile, COM_Port)

                'optional  variables: fromHelp, Pump, SenType, VesType, ComMode
                Input(iFile, sDummy)
                Input(iFile, sFromHelp)
                ' Each optional field is read only while data remains, so a short file leaves the
                ' defaults from USER_Default in place.
                If Not EOF(iFile) Then Input(iFile, sDummy)
                If Not EOF(iFile) Then Input(iFile, sDummy)
                If Not EOF(iFile) Then Input(iFile, sDummy)
                If Not EOF(iFile) Then Input(iFile, sDummy)
                If Not EOF(iFile) Then Input(iFile, RecFactor)
                If Not EOF(iFile) Then Input(iFile, Sensor)

                If Not EOF(iFile) Then Input(iFile, sDummy)
                If Not EOF(iFile) Then Input(iFile, COM_Mode)
                If Not EOF(iFile) Then Input(iFile, sDummy)
                If Not EOF(iFile) Then Input(iFile, Vessel)
                If Not EOF(iFile) Then Input(iFile, Last_Pu)
                If Not EOF(iFile) Then Input(iFile, Last_Tu)
            End If

            FileClose(iFile)

            ' Empty plant, site and port values are replaced after trimming, so later code never
            ' sees a blank value from this import.
            DefPath = Trim(DefPath)
            DefFile = Trim(DefFile)
            If Plant = "" Then Plant = "?"
            If sSite = "" Then sSite = "?"
            ' With no stored path, the data folder goes under the application directory, and the
            ' code avoids a doubled separator. For example, "c:\app\" becomes "c:\app\ksepdat".
            If DefPath = "" Then
                DefPath = LCase(My.Application.Info.DirectoryPath)
                If Right$(DefPath, 1) = "\" Then
                    DefPath = DefPath + "ksepdat"
                Else
                    DefPath = DefPath + "\ksepdat"
                End If
            End If
            If COM_Port = "" Then COM_Port = "----"
            If sFromHelp = "" Then sFromHelp = "English"

            ' The same port parsing and range clamping as USER_Read_OldFile, so both imports give
            ' the same settings from the same input.
            COM_No = 1
            InterfaceNo = 1
            If Len(COM_Port) > 0 Then
                If InStr(COM_Port, "COM") > 0 Then
                    COM_No = CShort(Replace(COM_Port, "COM", ""))
                ElseIf InStr(COM_Port, "--") > 0 Then
                    InterfaceNo = 0
                End If
            End If
            COM_Port = "COM" & COM_No
            If COM_Mode < 0 Then COM_Mode = 0
            If COM_Mode > 2 Then COM_Mode = 0
            If Sensor > 1 Then Sensor = 0
            If Sensor < 0 Then Sensor = 0
            If Vessel > 1 Then Vessel = 0
            If Vessel < 0 Then Vessel = 0
            If Last_Pu > 2000 Then Last_Pu = 1013
            If Last_Pu < 800 Then Last_Pu = 1013
            If Last_Tu > 50 Then Last_Tu = 20
            If Last_Tu < 5 Then Last_Tu = 20
            If RecFactor > 1000 Then RecFactor = 200
            If RecFactor < 50 Then RecFactor = 200

            Vessel_serial = 0
            Vessel_unit = 0
            igniters = "Sobbe"
            nozzle = "rebound"
            sIdty = ""
            HelpLang = 0
            If InStr(sFromHelp.ToUpperInvariant, "GERM") > 0 Then HelpLang = 1

            ' As with the newer legacy file, a read-only file is left in place.
            If (System.IO.File.GetAttributes(sFile) And FileAttributes.ReadOnly) = 0 Then
                System.IO.File.Delete(sFile)
            End If

            If sWarningKey = "" Then USER_Read_VeryOldFile = False

            ' Rights and accounts are not present in this format, so they start from defaults.
            Default_AccessRights()
            Clear_all_users()
            usrLogin = 0
            registered = cDemo : installed = Now

        Catch ex As Exception
            USER_Read_VeryOldFile = False
            If iFile > 0 Then FileClose(iFile)
            MsgBox("USER_Read_KSEPDEF.USR" + vbNewLine + vbNewLine + ex.ToString, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Resets every persisted setting, the access rights and the account list to defaults.
    ''' USER_Read calls it before any import or rewrite, so fields a source does not supply keep
    ''' these values.
    ''' </summary>
    Private Sub USER_Default()  'Setting (defaut) & Access right (defaut)

        Plant = "?"
        sSite = ""
        sIdty = ""
        HelpLang = 0
        InterfaceNo = 1
        COM_Mode = 0
        COM_No = 1
        COM_Port = "COM1"
        Sensor = 0
        Vessel = 0
        Vessel_serial = 0
        Vessel_unit = 0
        igniters = "Sobbe"
        nozzle = "rebound"
        Last_Pu = 1013
        Last_Tu = 20
        RecFactor = 200
        installed = Now : registered = cDemo

        'SHARED DATA ---------------------------
        DefPath = myPath + "KSEPDAT\"
        ' An empty file name means no file is selected, while the path still points at the data
        ' folder.
        DefFile = ""
        ExpPath = myPath + "KSEPDAT\"
        ExpFile = ""

        'DATA EXCHANGED FROM TELTEFEN---------------------
        DataCode = 9
        TextCode = 0
        AddHeader = False
        Show_dPdt = False

        'FOR REPORT GENERATION ------------------------
        RepPath = myPath
        RepFile = "TELTEFEN7_E.RTF"
        ' Colors are stored as OLE color integers, because USER.dat holds them as Int32 values.
        RepMskCol = ColorTranslator.ToOle(dblue)
        RepVarCol = ColorTranslator.ToOle(black)
        RepErrCol = ColorTranslator.ToOle(red)
        MarginsTop = 60 ' in Twips
        MarginsLeft = 79
        MarginsRight = 60
        MarginsBottom = 60

        'FOR PROCEDURE
        ProcPath = myPath : ProcFile = ""

        'Access Rigths 
        '[full access when new program is installed for the first time]
        Default_AccessRights()
        ' Accounts and login are reset together with the settings, so the defaults never come with
        ' a stale user.
        Clear_all_users()
        usrLogin = 0

    End Sub

    ''' <summary>
    ''' Brings the ten account slots back to their starting layout. Slot 0 is the fixed setup
    ''' account, slot 1 is an empty Administrator waiting as a new user, and slots 2 to 9 are
    ''' cleared. Slots 2 to 9 keep their coCode and spare values.
    ''' </summary>
    Private Sub Clear_all_users()
        'default setup  - base downLoad functionality  
        allUser(0).audit = False
        allUser(0).activated = True
        allUser(0).automatic = True
        allUser(0).status = cUserActive
        allUser(0).power = power.pSetup
        allUser(0).coCode = Code_Computername()
        allUser(0).password = "TELTEFEN"
        allUser(0).username = "New"
        allUser(0).signature = "Belnonor AG"

        'users not declared in the access rights list cannot be activated!
        allUser(1).audit = False
        ' Slot 1 stays activated but has status cUserNew and empty credentials. USER_Read_File
        ' promotes it only once a username and signature exist.
        allUser(1).activated = True
        allUser(1).automatic = True
        allUser(1).status = cUserNew
        allUser(1).power = power.pAdministrator
        allUser(1).coCode = Code_Computername()
        allUser(1).password = ""
        allUser(1).username = ""
        allUser(1).signature = ""

        'other users 
        For iUser As Short = 2 To 9
            ' A cleared slot has status 0 and power 0. GetAuthorizationName shows "-" for it, and
            ' Update_Kuser rejects it.
            allUser(iUser).audit = False
            allUser(iUser).activated = False
            allUser(iUser).automatic = True
            allUser(iUser).status = 0
            allUser(iUser).power = 0
            allUser(iUser).password = ""
            allUser(iUser).username = ""
            allUser(iUser).signature = ""
        Next iUser
    End Sub

    ''' <summary>
    ''' Clears rows 0 to 7 and columns 0 to 31 of AR, then grants the built-in rights. Setup gets
    ''' only UserManagement and AccessRights, Administrator gets tasks 1 to 8, Service 1 to 6,
    ''' Supervisor 1 to 4 and Operator 1 to 3. Viewer gets nothing.
    ''' </summary>
    Private Sub Default_AccessRights()
        Dim ir, jc As Integer
        ' Only rows 0 to 7 and columns 0 to 31 are reset, which matches the area that USER_Write
        ' stores.
        For ir = 0 To 7
            For jc = 0 To 31
                AR(ir, jc) = False
            Next jc
        Next ir

        'control of new Program
        AR(0, 8) = True : AR(0, 7) = True

        'access right as configured
        'setup is not considered
        AR(1, 1) = True : AR(1, 2) = True : AR(1, 3) = True : AR(1, 4) = True
        ' Row 1 (Administrator) is the only row that gets every task from 1 to 8.
        AR(1, 5) = True : AR(1, 6) = True : AR(1, 8) = True : AR(1, 7) = True
        AR(2, 1) = True : AR(2, 2) = True : AR(2, 3) = True : AR(2, 4) = True : AR(2, 5) = True : AR(2, 6) = True
        AR(3, 1) = True : AR(3, 2) = True : AR(3, 3) = True : AR(3, 4) = True
        AR(4, 1) = True : AR(4, 2) = True : AR(4, 3) = True
    End Sub

    ''' <summary>
    ''' Looks up AR for a power value and a task number. For example, pSupervisor (20) with
    ''' TestConditions (4) reads AR(3, 4), which is True by default.
    ''' </summary>
    Public Function AccessRight(ByVal myPower As Short, ByVal myTask As Short) As Boolean
        'Access Rigths definized for each power and for each several important tasks
        'when is installed a new software all actions could be possible
        'due to adaptation is possible to add new tasks or power
        Dim pr As Short = 0 : Dim ts As Short = myTask

        ' A power value that is not in the enum, such as 0 for a cleared account, leaves pr at 0
        ' and so reads the Setup row.
        Select Case myPower
            Case power.pSetup : pr = 0
            Case power.pAdministrator : pr = 1
            Case power.pService : pr = 2
            Case power.pSupervisor : pr = 3
            Case power.pOperator : pr = 4
            Case power.pViewer : pr = 5
        End Select
        ' myTask is used directly as the column. A task above 32 is outside the array and throws.
        AccessRight = AR(pr, ts)

    End Function

    ''' <summary>
    ''' Turns a power value into a display name.
    ''' </summary>
    Public Function GetAuthorizationName(ByVal myPower As Integer) As String
        Select Case myPower
            Case power.pAdministrator : GetAuthorizationName = "Administrator"
            Case power.pService : GetAuthorizationName = "Service"
            Case power.pSupervisor : GetAuthorizationName = "Supervisor"
            Case power.pOperator : GetAuthorizationName = "Operator"
            Case power.pViewer : GetAuthorizationName = "Viewer"
            Case power.pSetup : GetAuthorizationName = "Setup"
            ' Power 0 and any other unknown value give "-".
            Case Else : GetAuthorizationName = "-"
        End Select
    End Function

    ''' <summary>
    ''' Copies one slot into myUser. The spare fields are not copied and keep their earlier values
    ''' in myUser.
    ''' </summary>
    Public Sub allUser_copy_to_myUser(ByVal ii As Integer)
        myUser.audit = allUser(ii).audit
        myUser.activated = allUser(ii).activated
        myUser.automatic = allUser(ii).automatic
        myUser.status = allUser(ii).status
        myUser.power = allUser(ii).power
        myUser.coCode = allUser(ii).coCode
        myUser.password = allUser(ii).password
        myUser.username = allUser(ii).username
        myUser.signature = allUser(ii).signature
    End Sub

    ''' <summary>
    ''' The reverse of allUser_copy_to_myUser. It stores myUser into slot ii, with the same fields
    ''' and the spare fields left untouched.
    ''' </summary>
    Public Sub myUser_copy_to_allUser(ByVal ii As Integer)
        allUser(ii).audit = myUser.audit
        allUser(ii).activated = myUser.activated
        allUser(ii).automatic = myUser.automatic
        allUser(ii).status = myUser.status
        allUser(ii).power = myUser.power
        allUser(ii).coCode = myUser.coCode
        allUser(ii).password = myUser.password
        allUser(ii).username = myUser.username
        allUser(ii).signature = myUser.signature
    End Sub

    ''' <summary>
    ''' Decides whether myUser is a complete, usable account, stores that answer in myUser.audit,
    ''' copies the account into Kuser(ii) and returns the answer.
    ''' </summary>
    Public Function Update_Kuser(ByVal ii As Integer) As Boolean
        Dim u_status As Boolean = True

        ' Any single failing check makes the result False. For example, username "Ann" with an
        ' all-space password gives False.
        If myUser.username.Trim = "" Then u_status = False
        If myUser.password.Trim = "" Then u_status = False
        If Not myUser.activated Then u_status = False 'user canceled or not accepted
        If myUser.status = 0 Then u_status = False
        If myUser.power = 0 Then u_status = False 'user canceled from supervisor list

        ' The audit flag is overwritten by the checks above and does not keep the value it had
        ' before.
        myUser.audit = u_status

        ' Every field except the spare values is copied, including the audit flag computed just
        ' above.
        Kuser(ii).audit = myUser.audit
        Kuser(ii).activated = myUser.activated
        Kuser(ii).automatic = myUser.automatic
        Kuser(ii).status = myUser.status
        Kuser(ii).power = myUser.power
        Kuser(ii).coCode = myUser.coCode
        Kuser(ii).password = myUser.password
        Kuser(ii).username = myUser.username
        Kuser(ii).signature = myUser.signature
        ' The result equals the audit flag just stored.
        Update_Kuser = u_status
    End Function

    ' check Company and Computer name 
    ' do not allow different copy of this program on different computers

    Private Function Code_Computername() As Integer
        ' Sums the character codes of the computer name and multiplies by 10. For the name "AB"
        ' this is (65 + 66) * 10 = 1310.
        Dim icn, i_n, rs As Integer
        Dim rc As String
        Try
            rc = SystemInformation.ComputerName
            i_n = 0
            icn = Len(rc)
            If icn > 0 Then
                For i As Integer = 1 To icn
                    ' Mid and Asc use 1-based positions, so the loop runs from 1 to the length of
                    ' the name.
                    i_n += Asc(Mid(rc, i, 1))
                Next i
            End If
            ' Because the code depends only on the sum of the character codes, names that are
            ' anagrams of each other give the same code.
            rs = i_n * 10
        Catch ex As Exception
            ' If the name cannot be read, the code is 0.
            rs = 0
        End Try
        Return rs
    End Function

    ''' <summary>
    ''' Returns True when the stored code equals the code of the current computer name.
    ''' </summary>
    Private Function Decode_Computername(ByVal checkCode As Integer) As Boolean
        If checkCode = Code_Computername() Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Module
