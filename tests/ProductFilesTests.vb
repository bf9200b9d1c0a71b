''' <summary>
''' Tests product files through the main window's menus in two ways: inside the test process, and by
''' starting the built program under mono on an X display of its own. Inside the process,
''' Open_Product, New_Product and the file-dialog answers open, create and save files. Write_K6_Pair
''' builds an older TELTEFEN6 K/C file pair byte by byte for the import test. For the out-of-process
''' tests, Start_Program copies the build output into a new folder and starts it there. Window finds
''' windows by title, Xdo drives them with xdotool, and Exit_Program ends the program. Display
''' starts an Xvfb server and openbox once, and both are killed when the app domain unloads.
''' </summary>
Public Class ProductFilesTests

    <Fact>
    Public Sub Open_product_lists_the_products_with_their_names_whatever_the_letter_case()
        UI.Run(Sub()
                   Device.Main_Window()
                   ' A copy under a lower-case .k20 name checks that the list takes files whatever
                   ' the extension's case.
                   File.Copy(DefPath & DefFile, DefPath & "lower.k20", True)
                   Dim rows As New List(Of String), pswSeen As Integer
                   UI.WhenShown(Of K_OPEN)(Sub(f)
                                               ' psw is read while K_OPEN is open; the test expects
                                               ' psw_open.
                                               pswSeen = psw
                                               For Each r As DataGridViewRow In f.fgFiles.Rows
                                                   ' Each row becomes "file=product", with both cells
                                                   ' trimmed, so the asserts can match whole strings.
                                                   rows.Add(CStr(r.Cells(0).Value).Trim & "=" & CStr(r.Cells(1).Value).Trim)
                                               Next
                                               f.Close()
                                           End Sub)
                   Menu_Branch(90)
                   Assert.Equal(psw_open, pswSeen)
                   Assert.Contains(DefFile & "=" & Kproduct.Trim, rows)
                   Assert.Contains("lower.k20=" & Kproduct.Trim, rows)
                   ' Open, with no other choice, opens the last-used file that the list shows, wherever it stands
                   Dim last As String = rows.Last.Split("="c)(0)
                   ' Opening it through the dialog makes it the last-used file before the list is
                   ' built again from scratch.
                   Open_Product(last)
                   Global.TELTEFEN.My.MyProject.Forms.K_OPEN = Nothing    ' a new list, as at the first opening after a start
                   ' Only Open is clicked here, with no row chosen, so DefFile equal to last shows
                   ' which row the new list starts on.
                   UI.WhenShown(Of K_OPEN)(Sub(f) f.cmdOpen.PerformClick())
                   Global.TELTEFEN.My.MyProject.Forms.K_MAIN.MnuOpenProduct.PerformClick()
                   Assert.Equal(last, DefFile)
               End Sub)
    End Sub

    ''' <summary>File > Open - product, choosing the file by name.</summary>
    Private Shared Sub Open_Product(ByVal name As String)
        UI.WhenShown(Of K_OPEN)(Sub(f)
                                    ' If no trimmed name matches, the current cell stays where the
                                    ' list put it and Open still runs; with duplicate names, the
                                    ' last match wins.
                                    For Each r As DataGridViewRow In f.fgFiles.Rows
                                        If CStr(r.Cells(0).Value).Trim = name Then f.fgFiles.CurrentCell = r.Cells(0)
                                    Next
                                    f.cmdOpen.PerformClick()
                                End Sub)
        Global.TELTEFEN.My.MyProject.Forms.K_MAIN.MnuOpenProduct.PerformClick()
    End Sub

    ''' <summary>File > New, a product named name in the product folder.</summary>
    Friend Shared Sub New_Product(ByVal name As String)
        ' The OK answer and the save dialog's file name are both arranged before MnuNew is
        ' clicked; the test below then expects DefFile to equal name.
        UI.Answer_MsgBox(DialogResult.OK)
        UI.Answer_FileDialog(Global.TELTEFEN.My.MyProject.Forms.K_MAIN.SaveFileDialog, name)
        Global.TELTEFEN.My.MyProject.Forms.K_MAIN.MnuNew.PerformClick()
    End Sub

    <Fact>
    Public Sub Product_info_is_saved_to_the_file_and_shown_again_after_reopening()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim first As String = DefFile
                   ' other.K20 is a copy of the open file, overwriting any earlier copy.
                   File.Copy(DefPath & first, DefPath & "other.K20", True)
                   ' These texts are typed into the main window only. Finding them again after
                   ' opening other.K20 and then the first file shows they were written to the
                   ' first file.
                   main.ProdText_0.Text = "Maize starch"
                   main.ProdText_1.Text = "Mill AG"
                   main.ProdText_comment.Text = "dried for 2 h"
                   Open_Product("other.K20")
                   Assert.NotEqual("Maize starch", main.ProdText_0.Text.Trim)
                   Open_Product(first)
                   Assert.Equal("Maize starch", main.ProdText_0.Text.Trim)
                   Assert.Equal("Mill AG", main.ProdText_1.Text.Trim)
                   Assert.Equal("dried for 2 h", main.ProdText_comment.Text.Trim)
               End Sub)
    End Sub

    <Fact>
    Public Sub New_product_writes_a_new_file_and_shows_it()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   New_Product("Flour.K20")
                   Assert.Equal("Flour.K20", DefFile)
                   Assert.True(File.Exists(DefPath & "Flour.K20"))
                   Assert.Contains("Flour.K20", main.sbp_Filename.Text)
                   ' A new product starts with no tests.
                   Assert.Equal(0, Kglobal.TestCnt)
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_as_writes_the_copy_and_its_audit_entry()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   UI.Answer_FileDialog(main.SaveFileDialog, "Copy.K20")
                   main.MnuSave.PerformClick()
                   Assert.Equal("Copy.K20", DefFile)
                   Assert.True(File.Exists(DefPath & "Copy.K20"))
                   ' The newest audit entry, at last_audit, must record a saved file issued by a
                   ' user command.
                   Assert.Equal(acoFileSaved, Audit(Kglobal.last_audit).audit_code)
                   Assert.Equal(atyUserCmd, Audit(Kglobal.last_audit).audit_type)
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_product_lists_another_folder_and_opens_by_Enter()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim other As String = UI.New_Folder()
                   ' No overwrite flag is needed because the folder was just created.
                   File.Copy(DefPath & DefFile, other & "Elsewhere.K20")
                   Dim rows As New List(Of String)
                   UI.WhenShown(Of K_OPEN)(Sub(f)
                                               ' The folder is given without a trailing backslash,
                                               ' yet DefPath afterwards equals other, which has
                                               ' one.
                                               UI.Answer_FolderDialog(main.FolderBrowserDialog, other.TrimEnd("\"c))
                                               f.cmdDefPath.PerformClick()
                                               For Each r As DataGridViewRow In f.fgFiles.Rows
                                                   rows.Add(CStr(r.Cells(0).Value))
                                               Next
                                               f.fgFiles.CurrentCell = f.fgFiles.Rows(0).Cells(0)
                                               ' OnKeyDown is not public, so it is reached by
                                               ' reflection with NonPublic Or Instance; Enter with
                                               ' row 0 current opens that file.
                                               GetType(K_OPEN).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {New KeyEventArgs(Keys.Enter)})
                                           End Sub)
                   main.MnuOpenProduct.PerformClick()
                   ' The list holds only the file of the chosen folder.
                   Assert.Equal({"Elsewhere.K20"}, rows)
                   Assert.Equal("Elsewhere.K20", DefFile)
                   Assert.Equal(other, DefPath)
                   Assert.Contains("Elsewhere.K20", main.sbp_Filename.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_filename_refuses_the_keyfile_and_opens_a_TELTEFEN7_file()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   File.Copy(DefPath & DefFile, DefPath & "Seven.K20", True)
                   UI.Answer_MsgBox(DialogResult.OK)
                   ' TrimEnd drops myPath's trailing backslash so the joined path has one
                   ' separator before the file name.
                   UI.Answer_FileDialog(main.OpenFileDialog, myPath.TrimEnd("\"c) & "/KeyFile.dat")
                   main.MnuOpen.PerformClick()
                   Assert.Contains("keyfile", UI.Last_MsgBox)
                   UI.Answer_FileDialog(main.OpenFileDialog, "Seven.K20")
                   main.MnuOpen.PerformClick()
                   Assert.Equal("Seven.K20", DefFile)
                   ' A .K20 file opens directly, not as an import, so is_upgrade stays False.
                   Assert.False(Kglobal.is_upgrade)
                   Assert.Contains("Seven.K20", main.sbp_Filename.Text)
               End Sub)
    End Sub

    ''' <summary>A TELTEFEN6 pair as K_FILE_6 reads it: the K file (header, 10 procedures, result block, test records) and the C file (result blocks).</summary>
    Private Shared Sub Write_K6_Pair(ByVal folder As String, ByVal name As String)
        ' The MemoryStream wraps a fixed, zero-filled 2400-byte buffer, so ToArray always returns
        ' 2400 bytes. The same block goes once inside the K file and once as the whole C file.
        Dim block As New MemoryStream(New Byte(2399) {})
        Dim w As New BinaryWriter(block)
        ' Four shorts fill bytes 0 to 7 of the block.
        For Each v As Short In {1, 1, 1, 1}      ' TestNo, SerieNo, Proc_No, CPointer
            w.Write(v)
        Next
        block.Position = 198 : w.Write(CShort(1)) ' Revision
        block.Position = 400
        ' Five hundred shorts fill bytes 400 to 1399. For i = 1, 700*sin(π/200) ≈ 10.99, which
        ' CShort rounds to 11; from i = 100 on, min(i, 100) keeps the value at 700*sin(π/2) = 700.
        For i As Integer = 1 To 500
            w.Write(CShort(700 * Math.Sin(Math.Min(i, 100) * Math.PI / 200)))
        Next
        w = New BinaryWriter(File.Create(folder & name))
        ' The K file starts with the 40-byte product name, padded with spaces; the import test
        ' expects "Old dust" after trimming.
        w.Write(Text.Encoding.ASCII.GetBytes("Old dust".PadRight(40)))
        ' Ten shorts, 20 bytes; the last one, 1, matches the single test record written at the end
        ' and the TestCnt of 1 the import test asserts.
        For Each v As Short In {1, 1, 1, 6000, 0, 0, 0, 0, 0, 1}  ' TestNo .. TestCnt
            w.Write(v)
        Next
        w.Write(New Byte(39) {})                                    ' Funct, undef
        ' Ten procedure records of 200 bytes each: 100 zero bytes, 80 bytes of text ("Indices" for
        ' p = 1 only) and 20 bytes holding "Lab 6".
        For p As Integer = 0 To 9
            w.Write(New Byte(99) {})
            w.Write(Text.Encoding.ASCII.GetBytes(If(p = 1, "Indices", "").PadRight(80) & "Lab 6".PadRight(20)))
        Next
        w.Write(block.ToArray)
        ' One 100-byte test record: 8 bytes of shorts, 32 zero bytes, Pex 72 at record offset 40,
        ' 38 zero bytes and a 20-byte name.
        For Each v As Short In {1, 1, 1, 1}                         ' test record: TestNo, SerieNo, Proc_No, CPointer
            w.Write(v)
        Next
        w.Write(New Byte(31) {})
        w.Write(CShort(72))                                         ' Pex
        w.Write(New Byte(37) {})
        w.Write(Text.Encoding.ASCII.GetBytes("first".PadRight(20)))
        ' Close flushes the writer and releases the K file before the C file is written.
        w.Close()
        ' The C file takes the K file's name minus its first letter, e.g. K030614.DAT gives
        ' C030614.DAT.
        File.WriteAllBytes(folder & "C" & name.Substring(1), block.ToArray)
    End Sub

    <Fact>
    Public Sub Open_filename_imports_a_TELTEFEN6_pair_that_stays_locked_until_saved_as()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim old As String = UI.New_Folder()
                   Write_K6_Pair(old, "K030614.DAT")
                   UI.Answer_FileDialog(main.OpenFileDialog, old.TrimEnd("\"c) & "/K030614.DAT")
                   main.MnuOpen.PerformClick()
                   Assert.True(Kglobal.is_upgrade)
                   Assert.True(Kglobal.locked)
                   Assert.Equal("Old dust", Kproduct.Trim)
                   Assert.Equal(1, Kglobal.TestCnt)
                   Assert.Equal({0.1!, 0.1!}, {Kproc(1).Pex_NI, Kproc(1).Pm_NI})   ' no-ignition limits of its energy 0
                   Assert.Equal(" TELTEFEN6 file, locked", main.lbStatus.Text)
                   main.TabMain.SelectedTab = main.TabAudit         ' no audit trail for an import
                   ' TabMain does not stay on the audit tab after the selection.
                   Assert.NotSame(main.TabAudit, main.TabMain.SelectedTab)
                   ' The save dialog is answered with Nothing, and the asserts still expect
                   ' K030614_i6.K20 in the import folder.
                   UI.Answer_FileDialog(main.SaveFileDialog, Nothing)
                   main.MnuSave.PerformClick()
                   Assert.Equal("K030614_i6.K20", DefFile)
                   Assert.True(File.Exists(old & "K030614_i6.K20"))
                   Assert.False(Kglobal.is_upgrade)
                   Assert.False(Kglobal.locked)
                   Assert.Equal(" unlocked", main.lbStatus.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Help_info_shows_the_about_box_whose_OK_returns_to_the_main_window()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   ' the login that started the window is the dialog Help > Info shows again
                   UI.WhenShown(Of K_LOAD)(Sub(f)
                                               ' Logs in as Ad with password abcd once Login is
                                               ' visible, then presses Start.
                                               UI.Pump_Until(Function() f.cmdLogin.Visible, 5000)
                                               f.txtUser.Text = "Ad"
                                               f.txtPassword.Text = "abcd"
                                               f.cmdLogin.PerformClick()
                                               f.cmdStart.PerformClick()
                                           End Sub)
                   ' Communication is closed before the main window's login runs again.
                   CommClose()
                   UI.Login(myPath)
                   Dim okText As String = ""
                   UI.WhenShown(Of K_LOAD)(Sub(f)
                                               ' When K_LOAD is shown from Help > Info, Start reads
                                               ' "OK", and clicking it hides K_LOAD while the main
                                               ' window stays visible.
                                               okText = f.cmdStart.Text
                                               f.cmdStart.PerformClick()
                                           End Sub)
                   main.MnuAbout.PerformClick()
                   Assert.Equal("OK", okText)
                   Assert.False(Global.TELTEFEN.My.MyProject.Forms.K_LOAD.Visible)
                   Assert.True(main.Visible)
               End Sub)
    End Sub

    ''' <summary>A display of its own for programs started by a test, so that no key reaches this test process.</summary>
    Private Shared ReadOnly Display As String = Start_Display()

    Private Shared Function Start_Display() As String
        ' The first free display number from 200 up is taken: :200, or :201 if /tmp/.X200-lock
        ' exists, and so on.
        Dim n As Integer = 200
        Do While File.Exists("/tmp/.X" & n & "-lock")
            n += 1
        Loop
        Dim nr As String = ":" & n
        ' Xvfb gets one 1280x1024 24-bit screen and does not listen on TCP.
        Dim x As Process = Process.Start("Xvfb", nr & " -screen 0 1280x1024x24 -nolisten tcp")
        ' The socket file in /tmp/.X11-unix appears once the server takes connections, so the
        ' window manager is not started earlier.
        Do Until File.Exists("/tmp/.X11-unix/X" & n)
            Threading.Thread.Sleep(100)
        Loop
        ' openbox runs on the new display; the one-second sleep gives it time to start before any
        ' window is driven.
        Dim info As New ProcessStartInfo("openbox") With {.UseShellExecute = False}
        info.EnvironmentVariables("DISPLAY") = nr
        Dim wm As Process = Process.Start(info)
        Threading.Thread.Sleep(1000)
        ' When the app domain unloads, the window manager is killed and the server is ended with
        ' the kill command on its process id.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                             wm.Kill()
                                                             Process.Start("kill", CStr(x.Id)).WaitForExit()
                                                         End Sub
        Return nr
    End Function

    ''' <summary>Runs xdotool on that display and returns what it prints.</summary>
    Private Shared Function Xdo(ByVal args As String) As String
        ' timeout 20 ends any xdotool call that runs longer than 20 seconds.
        Dim info As New ProcessStartInfo("timeout", "20 xdotool " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables("DISPLAY") = Display
        Dim p As Process = Process.Start(info)
        ' Reading all output before WaitForExit stops a full output pipe from blocking the child.
        Dim out As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return out.Trim
    End Function

    ''' <summary>The first window whose title matches, or "" (after up to ms milliseconds).</summary>
    Private Shared Function Window(ByVal title As String, ByVal ms As Integer) As String
        ' The check comes after the body, so with ms = 0 exactly one search runs and there is no
        ' sleep after a miss.
        Dim till As Date = Now.AddMilliseconds(ms)
        Do
            Dim ids As String = Xdo("search --name """ & title & """")
            ' xdotool prints one window id per line, and the first one is returned.
            If ids <> "" Then Return ids.Split(CChar(vbLf))(0)
            Threading.Thread.Sleep(200)
        Loop While Now < till
        Return ""
    End Function

    ''' <summary>The program as the README starts it, from a new program folder of its own.</summary>
    Private Shared Function Start_Program(ByVal dir As String, ByVal args As String) As Process
        Dim built As String = AppDomain.CurrentDomain.BaseDirectory
        For Each f As String In Directory.GetFiles(built)
            ' Copies every build file except those whose names start with xunit; the copies do not
            ' overwrite, so dir must be new.
            If Not Path.GetFileName(f).StartsWith("xunit") Then File.Copy(f, dir & Path.GetFileName(f))
        Next
        Directory.CreateDirectory(dir & "KSEPDAT")
        ' The working directory is dir without its trailing backslash; KSEPDAT is created first in
        ' that folder.
        Dim info As New ProcessStartInfo("mono", "TELTEFEN.exe " & args) With {.WorkingDirectory = dir.TrimEnd("\"c), .UseShellExecute = False}
        info.EnvironmentVariables("DISPLAY") = Display
        Return Process.Start(info)
    End Function

    ''' <summary>Closes the main window as its close box does and answers "Exit TELTEFEN ?" with OK, again until the program has ended.</summary>
    Private Shared Sub Exit_Program(ByVal program As Process)
        ' Up to 10 rounds. If the window titled exactly TELTEFEN is open, Return answers it;
        ' otherwise alt+F4 on the main window raises it. Each round waits up to 3 s for the exit.
        For tries As Integer = 1 To 10
            Dim question As String = Window("^TELTEFEN$", 0)
            If question <> "" Then
                ' --clearmodifiers releases any held modifier keys so they do not change the key
                ' sent.
                Xdo("windowactivate --sync " & question & " key --clearmodifiers Return")
            Else
                Dim main As String = Window("^ TELTEFEN 7.1$", 0)
                If main <> "" Then Xdo("windowactivate --sync " & main & " key --clearmodifiers alt+F4")
            End If
            If program.WaitForExit(3000) Then Exit For
        Next
    End Sub

    <Fact>
    Public Sub Viewer_mode_shows_the_file_named_on_the_command_line_without_login_and_writes_nothing()
        UI.Run(Sub()
                   Device.Main_Window()
                   ' a File > New product, viewed from a program folder whose users include its own
                   New_Product("Viewed.K20")
                   Dim dir As String = UI.New_Folder(), view As String = UI.New_Folder(), folder As String = myPath
                   ' USER_Write writes into myPath, so myPath points to dir for that one call and
                   ' is then restored.
                   myPath = dir : USER_Write() : myPath = folder
                   File.Copy(DefPath & DefFile, view & "Viewed.K20")
                   ' Both files are read before the start so the asserts can show the program
                   ' changed neither.
                   Dim before As Byte() = File.ReadAllBytes(view & "Viewed.K20"), users As Byte() = File.ReadAllBytes(dir & "USER.dat")
                   Dim program As Process = Start_Program(dir, view.TrimEnd("\"c) & "/Viewed.K20")
                   Dim shown As String = Window("^ TELTEFEN 7.1$", 60000)
                   ' WaitForExit(5000) returns False while the program is still running after 5 s,
                   ' which makes running True.
                   Dim running As Boolean = Not program.WaitForExit(5000)      ' it reads the file on its first ticks
                   Exit_Program(program)
                   Dim ended As Boolean = program.HasExited
                   ' A program that did not end is killed before the asserts, so a failed test
                   ' leaves no process behind.
                   If Not ended Then program.Kill()
                   Assert.NotEqual("", shown)
                   Assert.True(running)
                   Assert.True(ended)
                   Assert.Equal(before, File.ReadAllBytes(view & "Viewed.K20"))
                   ' The view folder must still hold only the viewed file.
                   Assert.Equal({"Viewed.K20"}, Directory.GetFiles(view).Select(Function(f) Path.GetFileName(f)))
                   Assert.False(File.Exists(dir & "KeyFile.dat"))
                   Assert.Equal(users, File.ReadAllBytes(dir & "USER.dat"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Exit_OK_for_a_logged_in_user_saves_the_moved_window_in_USER_dat_and_ends_the_program()
        UI.Run(Sub()
                   Device.Main_Window()
                   ' the administrator's USER.dat, with the interface Simulated, in a new program folder
                   Dim dir As String = UI.New_Folder(), folder As String = myPath, iface As Integer = InterfaceNo
                   myPath = dir : InterfaceNo = 0
                   USER_Write()
                   myPath = folder : InterfaceNo = iface
                   Dim before As Byte() = File.ReadAllBytes(dir & "USER.dat")
                   Dim program As Process = Start_Program(dir, "")
                   Dim main As String = ""
                   ' Up to 30 one-second rounds. A found main window ends the loop; otherwise the
                   ' login window (two spaces in its title) gets Return, then a click at 514,170
                   ' inside that window.
                   For tries As Integer = 1 To 30
                       main = Window("^ TELTEFEN 7.1$", 0)
                       If main <> "" Then Exit For
                       Dim login As String = Window("TELTEFEN  7.1$", 0)   ' Return logs in, then Start
                       If login <> "" Then Xdo("windowactivate --sync " & login & " key --clearmodifiers Return sleep 1 mousemove --window " & login & " 514 170 click 1")
                       Threading.Thread.Sleep(1000)
                   Next
                   ' Moving the main window to 40,30 is what makes USER.dat differ at exit.
                   If main <> "" Then Xdo("windowmove --sync " & main & " 40 30")
                   Exit_Program(program)
                   Dim ended As Boolean = program.HasExited
                   If Not ended Then program.Kill()
                   Assert.NotEqual("", main)
                   Assert.True(ended)
                   Assert.NotEqual(before, File.ReadAllBytes(dir & "USER.dat"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Exit_asks_first_and_Cancel_keeps_the_window()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   ' do_update is cleared so that closing only asks the exit question.
                   do_update = False                      ' an update test leaves it set: closing would install without asking
                   UI.Answer_MsgBox(DialogResult.Cancel)
                   main.Close()
                   ' The expected question has two spaces between Exit and TELTEFEN.
                   Assert.Equal("Exit  TELTEFEN ?", UI.Last_MsgBox)
                   Assert.True(main.Visible)
               End Sub)
    End Sub
End Class
