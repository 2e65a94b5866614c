Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test's Windows Forms work on one UI thread, as the program would run it.
''' </summary>
Public Module UI
    Private ReadOnly queue As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private uiThread As Thread
    ''' <summary>An exception thrown by an event handler inside the message loop.</summary>
    Private handlerError As Exception

    Public Sub Run(ByVal work As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      AddHandler Application.ThreadException, Sub(s, e) handlerError = e.Exception
                                      For Each a In queue.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            uiThread.IsBackground = True
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            queue.Add(Sub()
                          Try
                              handlerError = Nothing
                              work()
                              If handlerError IsNot Nothing Then failure = handlerError
                          Catch ex As Exception
                              failure = If(handlerError, ex)
                          Finally
                              done.Set()
                          End Try
                      End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>Lets the message loop run for a while, as a user waiting would.</summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 50)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While DateTime.Now < until
    End Sub
End Module

''' <summary>
''' Answers the modal windows the program opens while a handler runs: message boxes are recorded
''' and closed with Answer; other forms go to the handlers a test registers with WhenShown.
''' </summary>
Public Module Dialogs
    Public Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Private ReadOnly handlers As New List(Of Func(Of Form, Boolean))
    Private ReadOnly seen As New HashSet(Of Form)
    Private WithEvents watcher As System.Windows.Forms.Timer

    Public Sub Reset()
        Messages.Clear()
        handlers.Clear()
        seen.Clear()
        Answer = DialogResult.OK
        If watcher Is Nothing Then
            watcher = New System.Windows.Forms.Timer()
            watcher.Interval = 30
            watcher.Start()
        End If
        For Each f As Form In Application.OpenForms
            seen.Add(f)
        Next
    End Sub

    ''' <summary>Runs act on the next shown form of type T (that which accepts), once.</summary>
    Public Sub WhenShown(Of T As Form)(ByVal act As Action(Of T), Optional ByVal which As Func(Of T, Boolean) = Nothing)
        handlers.Add(Function(f As Form)
                         If Not TypeOf f Is T Then Return False
                         If which IsNot Nothing AndAlso Not which(CType(f, T)) Then Return False
                         ' Run outside the timer's Tick, so that a dialog the action opens is answered too.
                         f.BeginInvoke(Sub() act(CType(f, T)))
                         Return True
                     End Function)
    End Sub

    ''' <summary>
    ''' Answers the next file dialog (Open or Save) with a path and its Open/Save button.
    ''' </summary>
    Public Sub AnswerFile(ByVal file As String)
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        WhenShown(Of Form)(Sub(f)
                               Dim dlg = f.GetType().GetField("owner", flags).GetValue(f)
                               CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), ComboBox).Text = file
                               CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dlg), Button).PerformClick()
                           End Sub, Function(f) TypeOf f.GetType().GetField("owner", flags)?.GetValue(f) Is FileDialog)
    End Sub

    Private Sub watcher_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles watcher.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If seen.Contains(f) OrElse Not f.Visible Then Continue For
            seen.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
                Continue For
            End If
            Dim h = handlers.FirstOrDefault(Function(x) x(f))
            If h IsNot Nothing Then handlers.Remove(h)
        Next
    End Sub
End Module

''' <summary>
''' Brings up the main window the way its constructor and Load do once the licence check has
''' passed, without running the check: the form is made without its constructor, Form's own
''' constructor is run on it, then the steps that follow the check.
''' </summary>
Public Module Program
    Public Function Start() As frmPrincipal
        Dim key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Privilia\EvtaRa\1.3.3")
        If key.GetValue("Language") Is Nothing Then key.SetValue("Language", "English")
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Hide()
        Next
        ' Keep the X pointer off the windows: without a window manager it would move over the map.
        Diagnostics.Process.Start("xdotool", "mousemove 0 0").WaitForExit()
        ' Mono's file dialogs open on the user's Desktop folder and refuse every answer while it is missing.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        GetType(mdlGlobal).TypeInitializer?.Invoke(Nothing, Nothing)
        Dialogs.Reset()
        Dim main = CType(FormatterServices.GetUninitializedObject(GetType(frmPrincipal)), frmPrincipal)
        GetType(Form).GetConstructor(Type.EmptyTypes).Invoke(main, Nothing)
        ' The field initializers of frmPrincipal.Constructor.vb.
        For Each name In {"blnSearch", "blnView", "blnAnotation", "blnPrint"}
            SetField(main, name, True)
        Next
        SetField(main, "cancelou", False)
        SetField(main, "msg", New String(35) {})
        ' The constructor's steps around the check: components, messages, paths, language.
        CallMember(main, "InitializeComponent")
        ' The constructor also wires the form's own events (Handles MyBase.Load, Me.Closing, Me.Closed).
        For Each pair In {({"Load", "frmPrincipal_Load"}), ({"Closing", "frmPrincipal_Closing"}), ({"Closed", "frmPrincipal_Closed"})}
            Dim ev = GetType(Form).GetEvent(pair(0))
            ev.AddEventHandler(main, [Delegate].CreateDelegate(ev.EventHandlerType, main, pair(1)))
        Next
        CallMember(main, "inicializaMensagens")
        ProgramPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
        Directory.CreateDirectory(ProgramPath & "System/Temp")
        Idioma = CStr(key.GetValue("Language"))
        CallMember(main, "traduz")
        ' Application.Run shows the form, which runs Load.
        main.Show()
        UI.Pump(200)
        Return main
    End Function

    Public Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    Public Function GetField(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    Public Function CallMember(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>Raises a SandBar item's Activate, as a click on it does.</summary>
    Public Sub Click(ByVal item As Object)
        CallMember(item, "OnActivate")
        UI.Pump()
    End Sub
End Module

''' <summary>The user's mouse and keys on the X display (xdotool), while the program handles what they cause.</summary>
Public Module XMouse
    Public Sub Xdo(ByVal args As String)
        Using p = Diagnostics.Process.Start("xdotool", args)
            Do Until p.HasExited
                UI.Pump(20)
            Loop
        End Using
        UI.Pump(150)
    End Sub

    Public Function Scr(ByVal c As Control, ByVal p As Drawing.Point) As String
        p = c.PointToScreen(p)
        Return p.X & " " & p.Y
    End Function

    Public Sub Drag(ByVal c As Control, ByVal a As Drawing.Point, ByVal b As Drawing.Point)
        Xdo($"mousemove {Scr(c, a)} sleep 0.1 mousedown 1 sleep 0.1 mousemove {Scr(c, New Drawing.Point((a.X + b.X) \ 2, (a.Y + b.Y) \ 2))} sleep 0.1 mousemove {Scr(c, b)} sleep 0.1 mouseup 1")
    End Sub

    Public Sub ClickAt(ByVal c As Control, ByVal p As Drawing.Point)
        Xdo($"mousemove {Scr(c, p)} sleep 0.1 click 1")
    End Sub
End Module
