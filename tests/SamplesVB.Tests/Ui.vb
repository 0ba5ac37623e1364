''' <summary>
''' Drives a program's form as a user would: reads and sets its controls, calls its handlers and
''' answers the modal windows (message boxes and dialogs) that open meanwhile.
''' </summary>
Friend Module Ui
    Private Const All As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly

    Public Function [Get](Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim type As System.Type = owner.GetType()
        Do While type IsNot Nothing
            Dim p As PropertyInfo = type.GetProperty(name, All)
            If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
            Dim f As FieldInfo = type.GetField(name, All)
            If f IsNot Nothing Then Return CType(f.GetValue(owner), T)
            type = type.BaseType
        Loop
        Throw New MissingMemberException(owner.GetType().Name, name)
    End Function

    Public Function Text(ByVal owner As Object, ByVal control As String) As String
        Return [Get](Of Control)(owner, control).Text
    End Function

    Public Sub Type(ByVal owner As Object, ByVal control As String, ByVal value As String)
        [Get](Of Control)(owner, control).Text = value
    End Sub

    ''' <summary>Calls a handler (sender Nothing, EventArgs.Empty) or any other method by name.</summary>
    Public Function [Call](ByVal owner As Object, ByVal method As String, ByVal ParamArray args() As Object) As Object
        Dim m As MethodInfo = Nothing
        Dim type As System.Type = owner.GetType()
        Do While type IsNot Nothing AndAlso m Is Nothing
            m = type.GetMethods(All).FirstOrDefault(Function(x) x.Name = method AndAlso (args.Length = 0 OrElse x.GetParameters().Length = args.Length))
            type = type.BaseType
        Loop
        If m Is Nothing Then Throw New MissingMethodException(owner.GetType().Name, method)
        If args.Length = 0 AndAlso m.GetParameters().Length = 2 Then args = New Object() {Nothing, EventArgs.Empty}
        Try
            Return m.Invoke(owner, args)
        Catch e As TargetInvocationException
            Throw e.InnerException
        End Try
    End Function

    ''' <summary>
    ''' Runs an action. Each modal window that opens meanwhile goes, in order, to the next answer;
    ''' a message box left without one is closed with OK, any other window with Cancel. Returns the
    ''' texts of the message boxes.
    ''' </summary>
    Public Function Run(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim messages As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim queue As New Queue(Of Action(Of Form))(answers)
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub(s, e)
                Dim modal As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f))
                If modal Is Nothing Then Return
                seen.Add(modal)
                Dim isMessage As Boolean = modal.GetType().Name.Contains("MessageBox")
                If isMessage Then messages.Add([Get](Of String)(modal, "msgbox_text"))
                If queue.Count > 0 Then
                    queue.Dequeue()(modal)
                Else
                    modal.DialogResult = If(isMessage, DialogResult.OK, DialogResult.Cancel)
                End If
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return messages
    End Function

    Public Function Answer(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    ''' <summary>Types a path into an open file dialog and presses its Open/Save button.</summary>
    Public Function ChooseFile(ByVal path As String) As Action(Of Form)
        Return Sub(f)
                   Dim dialog As Object = [Get](Of Object)(f, "owner")
                   [Get](Of ComboBox)(dialog, "fileNameComboBox").Text = path
                   [Call](dialog, "OnClickOpenSaveButton")
               End Sub
    End Function

    ''' <summary>Shows the form and lets it handle its Load event.</summary>
    Public Function Open(Of T As Form)(ByVal form As T) As T
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Shows the form, stops its timer if it names one (a test calls the tick itself) and
    ''' connects it to the board by number, which must show no message.
    ''' </summary>
    Public Function Connect(Of T As Form)(ByVal form As T, ByVal board As Board, Optional ByVal timer As String = Nothing, Optional ByVal handler As String = "Connect_Click") As T
        Open(form)
        If timer IsNot Nothing Then [Get](Of Timer)(form, timer).Enabled = False
        Type(form, "textNumber", board.Number.ToString())
        Assert.Empty(Run(Sub() [Call](form, handler)))
        Return form
    End Function
End Module

''' <summary>
''' One simulated board for a test: a fresh board number, and the TWB_INPUT and TWB_TRACE files that
''' the stand-in reads and writes.
''' </summary>
Friend NotInheritable Class Board
    Implements IDisposable

    Private Shared s_next As Integer = 100
    Public ReadOnly Number As Integer
    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "twb-" & Guid.NewGuid().ToString("N"))

    Public Sub New(Optional ByVal inputs As String = "")
        Number = s_next
        s_next += 1
        Directory.CreateDirectory(Dir)
        Input(inputs)
        Environment.SetEnvironmentVariable("TWB_INPUT", Path.Combine(Dir, "input.txt"))
        Environment.SetEnvironmentVariable("TWB_TRACE", Path.Combine(Dir, "trace.txt"))
    End Sub

    Public Sub Input(ByVal inputs As String)
        File.WriteAllText(Path.Combine(Dir, "input.txt"), inputs)
    End Sub

    ''' <summary>The trace lines of the calls with this name, each without its name.</summary>
    Public Function Calls(ByVal name As String) As List(Of String)
        Dim tracePath As String = Path.Combine(Dir, "trace.txt")
        If Not File.Exists(tracePath) Then Return New List(Of String)
        Return File.ReadAllLines(tracePath).Where(Function(l) l.StartsWith(name & " ")).Select(Function(l) l.Substring(name.Length + 1)).ToList()
    End Function

    Public Sub ClearTrace()
        File.Delete(Path.Combine(Dir, "trace.txt"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("TWB_INPUT", Nothing)
        Environment.SetEnvironmentVariable("TWB_TRACE", Nothing)
        Directory.Delete(Dir, True)
    End Sub
End Class
