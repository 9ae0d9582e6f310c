Imports System.Reflection

''' <summary>
''' Drives the program as a user would. Steps run in turn from a timer while the program pumps its
''' messages (its own state loop, a dialog's or a message box's): a Sub step is done, a Function
''' step is waited for until it gives True, and an array stands for its steps. A step that opens a
''' modal dialog or message box lets the following steps run inside it, so they can fill it in and
''' close it.
''' </summary>
Module Driver
    Public Const PortBase As Integer = 47700

    ''' <summary>The program's default form instances.</summary>
    Public ReadOnly Property Forms As IXMETRA.My.MyProject.MyForms
        Get
            Return IXMETRA.My.MyProject.Forms
        End Get
    End Property
    ''' <summary>The texts of the message boxes answered, in order.</summary>
    Public ReadOnly Shown As New List(Of String)

    Private ReadOnly Steps As New Queue(Of [Delegate])
    Private ReadOnly ModalsAtStart As New Stack(Of Integer)
    Private WithEvents Ticker As New Timer With {.Interval = 20}
    Private Failure As Exception
    Private Deadline As Date
    Private Finished As Boolean
    Private Total As Integer

    Sub New()
        Environment.SetEnvironmentVariable("SHINKOCOMM_PORT_BASE", CStr(PortBase))
    End Sub

    ''' <summary>Starts the program afresh through Hedar.Main, runs the steps, then ends its loop.</summary>
    Public Sub PlayProgram(ByVal ParamArray actions() As Object)
        Reset()
        Start(actions)
        Hedar.Main()
        Check()
    End Sub

    ''' <summary>Starts the program without a controller: the port dialog, then the offline screen.</summary>
    Public Sub PlayOffline(ByVal ParamArray actions() As Object)
        PlayProgram(New Object() {
            CType(Function() IsOpen(Of SubDisp_Com)(), Func(Of Boolean)),
            CType(Sub() Forms.SubDisp_Com.Button2.PerformClick(), Action),
            Answer(DialogResult.OK),
            CType(Function() IsOpen(Of MainDisp)() AndAlso CommState = DOCONF, Func(Of Boolean)),
            CType(Sub() Shown.Clear(), Action)}.Concat(actions).ToArray())
    End Sub

    ''' <summary>Starts the program with the controller stand-in already listening, then goes online.</summary>
    Public Sub PlayOnline(ByVal ParamArray actions() As Object)
        PlayProgram(New Object() {
            CType(Function() IsOpen(Of MainDisp)() AndAlso CommState = DOCONF, Func(Of Boolean)),
            CType(Sub() Forms.MainDisp.Cmd_ONLINE.PerformClick(), Action),
            CType(Function() onlineflg AndAlso CommState = DOMONITOR, Func(Of Boolean))}.Concat(actions).ToArray())
    End Sub

    ''' <summary>A step that waits this long.</summary>
    Public Function Pause(ByVal milliseconds As Integer) As Func(Of Boolean)
        Dim until As Date = Nothing
        Return Function()
                   If until = Nothing Then until = Date.Now.AddMilliseconds(milliseconds)
                   Return Date.Now >= until
               End Function
    End Function

    ''' <summary>The steps that open a row's list dialog (SelectDisp or SelectDisp2), choose an entry and press OK.</summary>
    Public Function Choose(Of T As Form)(ByVal row As Integer, ByVal entry As Integer) As Object()
        Return {CType(Sub() Forms.MainDisp.BtnSets(row).PerformClick(), Action),
                CType(Function() IsOpen(Of T)(), Func(Of Boolean)),
                CType(Sub()
                          Dim dialog As Object = OpenForms().OfType(Of T)().Single()
                          dialog.MyRadioButtones(entry).Checked = True
                          dialog.Controls("Button1").PerformClick()
                      End Sub, Action),
                CType(Function() Not IsOpen(Of T)(), Func(Of Boolean))}
    End Function

    ''' <summary>Presses the keypad keys of an entry dialog: digits, "." and "-".</summary>
    Public Sub Press(ByVal dialog As Form, ByVal keys As String)
        For Each key As Char In keys
            Dim name As String = If(key = "."c, "Button13", If(key = "-"c, "Button11", If(key = "0"c, "Button10", "Button" & key)))
            DirectCast(dialog.Controls(name), Button).PerformClick()
        Next
    End Sub

    ''' <summary>Types a key into a control, as the keyboard does.</summary>
    Public Sub KeyPress(ByVal target As Control, ByVal key As Char)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {New KeyPressEventArgs(key)})
    End Sub

    ''' <summary>Clears the program's state, as a new process would have it, and closes its forms.</summary>
    Public Sub Reset()
        If STDComm IsNot Nothing Then STDComm.PortClose()
        For Each f As Form In OpenForms()
            f.Dispose()
        Next
        Application.DoEvents()
        For Each field As FieldInfo In GetType(Hedar).GetFields(BindingFlags.Public Or BindingFlags.Static)
            If field.IsLiteral OrElse field.Name = "AdrNo" OrElse field.Name = "objMutex" Then Continue For
            If field.FieldType.IsArray Then
                Array.Clear(DirectCast(field.GetValue(Nothing), Array), 0, DirectCast(field.GetValue(Nothing), Array).Length)
            Else
                field.SetValue(Nothing, If(field.FieldType.IsValueType, Activator.CreateInstance(field.FieldType), Nothing))
            End If
        Next
        STDComm = New Shinkocomm.STDCommClass
        Shown.Clear()
    End Sub

    ''' <summary>A step that waits for a message box, notes its text and closes it with the answer.</summary>
    Public Function Answer(ByVal result As DialogResult) As Func(Of Boolean)
        Return Function()
                   Dim box As Form = OpenForms().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                   If box Is Nothing Then Return False
                   Shown.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                   box.DialogResult = result
                   Return True
               End Function
    End Function

    ''' <summary>A step that waits for the file dialog, types the path and presses Save or Open.</summary>
    Public Function ChooseFile(ByVal path As String) As Func(Of Boolean)
        Return Function()
                   Dim dialog As Form = OpenForms().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm")
                   If dialog Is Nothing Then Return False
                   dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   ' Pressed from the dialog's own message loop, so that a message box it opens does not wait on this step.
                   dialog.BeginInvoke(New MethodInvoker(AddressOf dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick))
                   Return True
               End Function
    End Function

    ''' <summary>Whether a visible form of this type is open.</summary>
    Public Function IsOpen(Of T As Form)() As Boolean
        Return OpenForms().Any(Function(f) f.GetType() Is GetType(T) AndAlso f.Visible)
    End Function

    Public Function OpenForms() As Form()
        Return Application.OpenForms.Cast(Of Form)().ToArray()
    End Function

    ''' <summary>Starts the controller stand-in on a COM name's port and waits until it listens.</summary>
    Public Function StartController(ByVal ParamArray args() As String) As Process
        Dim info As New ProcessStartInfo("mono", """" & IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "Controller.exe") & """ " & String.Join(" ", args))
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Dim controller As Process = Process.Start(info)
        controller.StandardOutput.ReadLine()
        Return controller
    End Function

    Public Sub StopController(ByVal controller As Process)
        If Not controller.HasExited Then controller.Kill()
        controller.WaitForExit()
    End Sub

    ''' <summary>Writes an item of the stand-in directly, as a second client on the line.</summary>
    Public Sub WriteController(ByVal item As String, ByVal value As Integer, Optional ByVal comName As String = "COM1")
        Dim line As New Shinkocomm.STDCommClass With {.Port = comName}
        line.PortOpen()
        line.RWcomm(" ", " ", "P", item, Right("0000" & Hex(value), 4), 1)
        line.PortClose()
    End Sub

    ''' <summary>Reads an item of the stand-in directly, as a second client on the line.</summary>
    Public Function ReadController(ByVal item As String, Optional ByVal comName As String = "COM1") As Integer
        Dim line As New Shinkocomm.STDCommClass With {.Port = comName}
        line.PortOpen()
        ReadController = CShort(Val("&H" & line.GetNData(line.RWcomm(" ", " ", " ", item, "", 1), 1)))
        line.PortClose()
    End Function

    Private Sub Start(ByVal actions() As Object)
        Steps.Clear()
        For Each action As Object In actions
            If TypeOf action Is Object() Then
                For Each inner As Object In DirectCast(action, Object())
                    Steps.Enqueue(DirectCast(inner, [Delegate]))
                Next
            Else
                Steps.Enqueue(DirectCast(action, [Delegate]))
            End If
        Next
        Total = Steps.Count
        ModalsAtStart.Clear()
        Failure = Nothing
        Finished = False
        Deadline = Date.Now.AddSeconds(30)
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        If Finished Then
            ' A failed run closes whatever opens until the program's loop has ended: with Retry,
            ' since Cancel on the model or version question ends the process (End).
            For Each f As Form In OpenForms().Where(Function(x) x.Modal)
                f.DialogResult = DialogResult.Retry
            Next
            Hedar.Setcommflg = True
            Exit Sub
        End If
        ' While a Sub step runs, go on only once it waits in a modal dialog of its own.
        If ModalsAtStart.Count > 0 AndAlso ModalCount() <= ModalsAtStart.Peek() Then Exit Sub
        Try
            If Date.Now > Deadline Then Throw New TimeoutException("step " & (Total - Steps.Count + 1) & " of " & Total & " waited more than 30 s")
            ' One step a tick, so that a dialog a step has closed is gone before the next one.
            If Steps.Count > 0 Then
                Dim stepNow As [Delegate] = Steps.Peek()
                If stepNow.Method.ReturnType Is GetType(Boolean) Then
                    If Not CBool(stepNow.DynamicInvoke()) Then Exit Sub
                    Steps.Dequeue()
                Else
                    Steps.Dequeue()
                    RunApart(stepNow)
                End If
                Deadline = Date.Now.AddSeconds(30)
            End If
            If Steps.Count = 0 AndAlso ModalsAtStart.Count = 0 Then Finish()
        Catch ex As Exception
            Fail(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a Sub step from a timer of its own: a timer does not tick again while its handler runs,
    ''' so Ticker goes on with the next steps while this one waits in a dialog.
    ''' </summary>
    Private Sub RunApart(ByVal action As [Delegate])
        Dim once As New Timer With {.Interval = 1}
        ModalsAtStart.Push(ModalCount())
        AddHandler once.Tick, Sub()
                                  once.Stop()
                                  Try
                                      action.DynamicInvoke()
                                  Catch ex As Exception
                                      Fail(ex)
                                  Finally
                                      ModalsAtStart.Pop()
                                      once.Dispose()
                                  End Try
                                  If Steps.Count = 0 AndAlso ModalsAtStart.Count = 0 Then Finish()
                              End Sub
        once.Start()
    End Sub

    Private Sub Fail(ByVal ex As Exception)
        If Failure Is Nothing Then Failure = If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
        Finish()
    End Sub

    Private Sub Finish()
        If Failure Is Nothing Then Ticker.Stop()
        Finished = True
        ' Main's loop checks this after each pass, its splash wait when StepEnd is set.
        Hedar.monitorEnd = True
        Hedar.StepEnd = True
    End Sub

    Private Function ModalCount() As Integer
        Return OpenForms().Count(Function(f) f.Modal AndAlso f.Visible)
    End Function

    Private Sub Check()
        Ticker.Stop()
        If Failure IsNot Nothing Then Throw New Exception("step failed: " & Failure.Message, Failure)
    End Sub
End Module
