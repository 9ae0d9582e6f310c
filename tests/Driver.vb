Imports System.Reflection

''' <summary>
''' Drives the program as a user would. Steps run in turn from a timer while the program pumps its
''' messages (its own state loop, a dialog's or a message box's): a Sub step is done, a Function
''' step is waited for until it gives True. A step that opens a modal dialog or message box lets the
''' following steps run inside it, so they can fill it in and close it.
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
    Private Program As Boolean

    ''' <summary>Runs the steps against the forms already open.</summary>
    Public Sub Play(ByVal ParamArray actions() As Object)
        Start(actions, False)
        Do Until Finished
            Application.DoEvents()
            Threading.Thread.Sleep(2)
        Loop
        Check()
    End Sub

    ''' <summary>Starts the program afresh through Hedar.Main, runs the steps, then ends its loop.</summary>
    Public Sub PlayProgram(ByVal ParamArray actions() As Object)
        Reset()
        Start(actions, True)
        Hedar.Main()
        Check()
    End Sub

    ''' <summary>Clears the program's state, as a new process would have it, and closes its forms.</summary>
    Public Sub Reset()
        If STDComm IsNot Nothing Then STDComm.PortClose()
        For Each f As Form In OpenForms()
            f.Dispose()
        Next
        For Each field As FieldInfo In GetType(Hedar).GetFields(BindingFlags.Public Or BindingFlags.Static)
            If field.IsLiteral OrElse field.Name = "AdrNo" OrElse field.Name = "objMutex" Then Continue For
            If field.FieldType.IsArray Then
                Array.Clear(DirectCast(field.GetValue(Nothing), Array), 0, DirectCast(field.GetValue(Nothing), Array).Length)
            Else
                field.SetValue(Nothing, If(field.FieldType.IsValueType, Activator.CreateInstance(field.FieldType), Nothing))
            End If
        Next
        STDComm = New Shinkocomm.STDCommClass
        Try
            DeleteSetting(REGNAME1)
        Catch ex As ArgumentException
        End Try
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
                   dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Whether a visible form of this type is open.</summary>
    Public Function IsOpen(Of T As Form)() As Boolean
        Return OpenForms().Any(Function(f) TypeOf f Is T AndAlso f.Visible)
    End Function

    Public Function OpenForms() As Form()
        Return Application.OpenForms.Cast(Of Form)().ToArray()
    End Function

    ''' <summary>Starts the controller stand-in on a COM name's port and waits until it listens.</summary>
    Public Function StartController(ByVal ParamArray args() As String) As Process
        Environment.SetEnvironmentVariable("SHINKOCOMM_PORT_BASE", CStr(PortBase))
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

    Private Sub Start(ByVal actions() As Object, ByVal withProgram As Boolean)
        Steps.Clear()
        For Each action As Object In actions
            Steps.Enqueue(DirectCast(action, [Delegate]))
        Next
        ModalsAtStart.Clear()
        Failure = Nothing
        Finished = False
        Program = withProgram
        Deadline = Date.Now.AddSeconds(30)
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        If Finished Then Exit Sub
        ' Inside a running step, go on only once that step waits in a modal dialog of its own.
        If ModalsAtStart.Count > 0 AndAlso ModalCount() <= ModalsAtStart.Peek() Then Exit Sub
        Try
            If Date.Now > Deadline Then Throw New TimeoutException("a step waited more than 30 s: " & Steps.Peek().Method.Name)
            Do While Steps.Count > 0 AndAlso Not Finished
                Dim stepNow As [Delegate] = Steps.Peek()
                If stepNow.Method.ReturnType Is GetType(Boolean) Then
                    If Not CBool(stepNow.DynamicInvoke()) Then Exit Sub
                    Steps.Dequeue()
                Else
                    Steps.Dequeue()
                    ModalsAtStart.Push(ModalCount())
                    Try
                        stepNow.DynamicInvoke()
                    Finally
                        ModalsAtStart.Pop()
                    End Try
                End If
                Deadline = Date.Now.AddSeconds(30)
            Loop
        Catch ex As Exception
            Failure = If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
        End Try
        If Steps.Count = 0 OrElse Failure IsNot Nothing Then
            Finished = True
            Ticker.Stop()
            ' A failed run closes what it left open, so the steps waiting in them return.
            If Failure IsNot Nothing Then
                For Each f As Form In OpenForms().Where(Function(x) x.Modal)
                    f.DialogResult = DialogResult.Cancel
                Next
            End If
            ' Main's loop checks this after each pass, its splash wait when StepEnd is set.
            If Program Then
                Hedar.monitorEnd = True
                Hedar.StepEnd = True
            End If
        End If
    End Sub

    Private Function ModalCount() As Integer
        Return OpenForms().Count(Function(f) f.Modal AndAlso f.Visible)
    End Function

    Private Sub Check()
        Ticker.Stop()
        If Failure IsNot Nothing Then Throw New Exception("step failed: " & Failure.Message, Failure)
    End Sub
End Module
