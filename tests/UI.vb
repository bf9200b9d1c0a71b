Imports System.Threading
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test body on one STA thread, so that each form lives on the thread that pumps its
''' messages, and acts on modal dialogs from inside their message loops.
''' </summary>
Friend Module UI
    Private ReadOnly Queue As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = Start_Worker()

    Private Function Start_Worker() As Thread
        Dim t As New Thread(Sub()
                                For Each a As Action In Queue.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    Public Sub Run(ByVal body As Action)
        Dim err As Exception = Nothing
        Dim done As New ManualResetEventSlim
        Queue.Add(Sub()
                      Try
                          body()
                      Catch ex As Exception
                          err = ex
                      Finally
                          For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
                              f.Hide()
                          Next
                          done.Set()
                      End Try
                  End Sub)
        If Not done.Wait(300000) Then Throw New TimeoutException("UI thread")
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ''' <summary>Runs act once, on the first visible form that find returns, from inside any modal loop.</summary>
    Private Sub When_Visible(ByVal find As Func(Of Form), ByVal act As Action(Of Form))
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f As Form = find()
                                If f Is Nothing OrElse Not f.Visible Then Exit Sub
                                tm.Dispose()
                                act(f)
                            End Sub
        tm.Start()
    End Sub

    Private Function Open_Form(ByVal match As Func(Of Form, Boolean)) As Form
        For Each f As Form In Application.OpenForms
            If match(f) AndAlso f.Visible Then Return f
        Next
        Return Nothing
    End Function

    ''' <summary>Runs act once a visible form of type T is open, from inside any modal loop.</summary>
    Public Sub WhenShown(Of T As Form)(ByVal act As Action(Of T))
        When_Visible(Function() Open_Form(Function(f) TypeOf f Is T), Sub(f) act(CType(f, T)))
    End Sub

    ''' <summary>The text of the message box that Answer_MsgBox answered last.</summary>
    Public Last_MsgBox As String = ""

    ''' <summary>Answers the next message boxes, one button each, in order.</summary>
    Public Sub Answer_MsgBox(ByVal ParamArray results As DialogResult())
        Answer_MsgBoxes(results, 0, Nothing)
    End Sub

    Private Sub Answer_MsgBoxes(ByVal results As DialogResult(), ByVal k As Integer, ByVal answered As Form)
        When_Visible(Function() Open_Form(Function(f) f.GetType.Name = "MessageBoxForm" AndAlso f IsNot answered),
                     Sub(f)
                         Last_MsgBox = CStr(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                         f.DialogResult = results(k)
                         If k + 1 < results.Length Then Answer_MsgBoxes(results, k + 1, f)
                     End Sub)
    End Sub

    ''' <summary>Answers the next showing of a file dialog with a file name, as typed and confirmed (Nothing: the name it offers).</summary>
    Public Sub Answer_FileDialog(ByVal dialog As FileDialog, ByVal name As String)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        When_Visible(Function() CType(GetType(FileDialog).GetField("form", flags).GetValue(dialog), Form),
                     Sub(f)
                         If name IsNot Nothing Then CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = name
                         GetType(FileDialog).GetMethod("OnClickOpenSaveButton", flags).Invoke(dialog, New Object() {dialog, EventArgs.Empty})
                     End Sub)
    End Sub

    ''' <summary>Answers the next showing of a folder dialog with a folder, as chosen and confirmed.</summary>
    Public Sub Answer_FolderDialog(ByVal dialog As FolderBrowserDialog, ByVal folder As String)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        When_Visible(Function() CType(GetType(FolderBrowserDialog).GetField("form", flags).GetValue(dialog), Form),
                     Sub(f)
                         GetType(FolderBrowserDialog).GetMethod("OnClickOKButton", flags).Invoke(dialog, New Object() {dialog, EventArgs.Empty})
                         GetType(FolderBrowserDialog).GetField("selectedPath", flags).SetValue(dialog, folder)
                     End Sub)
    End Sub

    ''' <summary>Answers the next showing of a colour, page setup or print dialog: fill sets its fields, then OK.</summary>
    Public Sub Answer_Dialog(ByVal dialog As CommonDialog, ByVal fill As Action)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        When_Visible(Function() CType(GetType(CommonDialog).GetField("form", flags).GetValue(dialog), Form),
                     Sub(f)
                         fill()
                         dialog.GetType.GetMethod("OnClickOkButton", flags).Invoke(dialog, New Object() {dialog, EventArgs.Empty})
                     End Sub)
    End Sub

    ''' <summary>Pumps messages until done() or ms have passed.</summary>
    Public Sub Pump_Until(ByVal done As Func(Of Boolean), ByVal ms As Integer)
        Dim till As Date = Now.AddMilliseconds(ms)
        Do Until done() Or Now > till
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Runs act after ms milliseconds of message pumping.</summary>
    Public Sub Later(ByVal ms As Integer, ByVal act As Action)
        Dim tm As New System.Windows.Forms.Timer With {.Interval = ms}
        AddHandler tm.Tick, Sub()
                                tm.Dispose()
                                act()
                            End Sub
        tm.Start()
    End Sub

    Public Sub Pump(ByVal ms As Integer)
        Dim till As Date = Now.AddMilliseconds(ms)
        Do While Now < till
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>A new empty program folder, as myPath holds it (with the trailing "\").</summary>
    Public Function New_Folder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "teltefen_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir & "\"
    End Function

    ''' <summary>The login as K_MAIN_Load opens it, with dir as the program folder; the main window keeps its file.</summary>
    Public Sub Login(ByVal dir As String)
        show_about = False
        do_start = False
        Global.TELTEFEN.My.MyProject.Forms.K_LOAD = Nothing
        AddHandler Global.TELTEFEN.My.MyProject.Forms.K_LOAD.Load, Sub()
                                                        myPath = dir
                                                        Environment.CurrentDirectory = dir
                                                    End Sub
        Dim file As String = DefFile, folder As String = DefPath   ' the file the main window has open
        Global.TELTEFEN.My.MyProject.Forms.K_LOAD.ShowDialog()
        DefFile = file
        DefPath = folder
    End Sub
End Module
