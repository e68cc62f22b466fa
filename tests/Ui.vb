''' <summary>
''' Answers the modal dialogs that a job opens: each step waits for an open form of the named type
''' (MessageBoxForm for a message box) and acts on it, in order.
''' </summary>
Public Module Ui
    Private ReadOnly steps As New Queue(Of Tuple(Of String, Action(Of Form), Func(Of Form, Boolean)))
    Private WithEvents tick As Timer
    Public ReadOnly Seen As New List(Of String)

    ''' <summary>ready, where given, holds the step back until the open form meets it.</summary>
    Public Sub Answer(formType As String, action As Action(Of Form), Optional ready As Func(Of Form, Boolean) = Nothing)
        steps.Enqueue(Tuple.Create(formType, action, ready))
        If tick Is Nothing Then
            tick = New Timer With {.Interval = 50}
        End If
        tick.Start()
    End Sub

    ''' <summary>Clicks the button with this text (a message box's OK, Yes, No...).</summary>
    Public Function Click(text As String) As Action(Of Form)
        Return Sub(f) FindButton(f, text).PerformClick()
    End Function

    Public Function FindButton(c As Control, text As String) As Button
        For Each ch As Control In c.Controls
            If TypeOf ch Is Button AndAlso ch.Text.Replace("&", "") = text Then Return ch
            Dim b = FindButton(ch, text)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function

    ''' <summary>The texts a form shows: its controls' and, for a message box, its message.</summary>
    Public Function MessageText(f As Form) As String
        Dim all As String = ""
        For Each ch As Control In f.Controls
            all &= ch.Text & vbLf
        Next
        For Each fi In f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If fi.FieldType Is GetType(String) Then all &= CStr(fi.GetValue(f)) & vbLf
        Next
        Return all
    End Function

    Private Sub tick_Tick(sender As Object, e As EventArgs) Handles tick.Tick
        If steps.Count = 0 Then tick.Stop() : Exit Sub
        Dim want = steps.Peek()
        If Environment.GetEnvironmentVariable("UI_TRACE") <> "" Then
            For Each f As Form In Application.OpenForms
                Console.Error.WriteLine("want " & want.Item1 & " open: " & f.GetType().Name & " " & f.Visible & " " & MessageText(f).Replace(vbLf, "|"))
            Next
        End If
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = want.Item1 AndAlso f.Visible AndAlso (want.Item3 Is Nothing OrElse want.Item3(f)) Then
                steps.Dequeue()
                Seen.Add(f.GetType().Name & ":" & f.Text & ":" & MessageText(f))
                ' Mono makes the active form the owner of a message box or dialog and never
                ' disposes it; its finalizer would lay out that (maybe disposed) owner at exit and
                ' crash the run.
                f.Owner = Nothing
                f.BeginInvoke(want.Item2, f)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>Raises a control's protected On... event method, as the framework does.</summary>
    Public Sub Raise(c As Control, onName As String, e As EventArgs)
        c.GetType().GetMethod(onName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>A click on a tool bar or menu item as its strip reports it (Mono's PerformClick raises only the item's own Click).</summary>
    Public Sub ClickItem(item As ToolStripItem)
        Raise(item.Owner, "OnItemClicked", New ToolStripItemClickedEventArgs(item))
    End Sub

    Public Sub Pump(Optional ms As Integer = 200)
        Dim until = Date.Now.AddMilliseconds(ms)
        Do While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public ReadOnly Property Pending As Integer
        Get
            Return steps.Count
        End Get
    End Property
End Module
