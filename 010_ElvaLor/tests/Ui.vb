' Drives the program's modal dialogs the way a user would: message boxes are answered and noted, a dialog that a
' click opens is handed to the test and then closed. Every wait is bounded.
Friend Module Ui
    ''' <summary>Texts of the message boxes answered since the last Clear.</summary>
    Public ReadOnly Boxes As New List(Of String)
    ''' <summary>The button message boxes are answered with.</summary>
    Public Answer As String = "OK"

    ''' <summary>
    ''' Runs trigger; while it runs, message boxes are answered, and the first other form that opens is given to act
    ''' (if any) and closed afterwards. After limit seconds every form opened meanwhile is closed.
    ''' </summary>
    Public Sub Drive(trigger As Action, Optional act As Action(Of Form) = Nothing, Optional limit As Integer = 30)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim deadline = Now.AddSeconds(limit)
        Dim boxTimer As New Timer With {.Interval = 40}
        Dim formTimer As New Timer With {.Interval = 40}
        Dim failure As Exception = Nothing
        AddHandler boxTimer.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
                    Boxes.Add(BoxText(f))
                    Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = Answer)
                    If b Is Nothing Then b = f.Controls.OfType(Of Button)().FirstOrDefault()
                    If b IsNot Nothing Then b.PerformClick() Else f.Close()
                Next
                If Now > deadline Then
                    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                        If Not before.Contains(f) Then f.Close()
                    Next
                End If
            End Sub
        AddHandler formTimer.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                    If before.Contains(f) OrElse Not f.Visible OrElse f.GetType().Name = "MessageBoxForm" OrElse Not Shown(f) Then Continue For
                    formTimer.Stop()
                    Try
                        If act IsNot Nothing Then act(f)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                    ' A dialog that refuses to close (a check cancels it) is done away with, so the wait ends.
                    If Not f.IsDisposed AndAlso f.Visible Then f.Dispose()
                    Exit For
                Next
            End Sub
        boxTimer.Start()
        formTimer.Start()
        Try
            trigger()
        Finally
            boxTimer.Dispose()
            formTimer.Dispose()
        End Try
        ' A failed check inside the dialog fails the test once the dialog is closed.
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>True once the form has finished loading and is shown (its Shown event was raised).</summary>
    Private Function Shown(f As Form) As Boolean
        Dim field = GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return field Is Nothing OrElse CBool(field.GetValue(f))
    End Function

    Private Function BoxText(f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return f.Text & ": " & If(field IsNot Nothing, CStr(field.GetValue(f)), "")
    End Function

    ''' <summary>Pumps messages for the given time (a user waiting).</summary>
    Public Sub Pause(ms As Integer)
        Dim until = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Waits, pumping messages, until cond holds or seconds pass.</summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional seconds As Integer = 10) As Boolean
        Dim until = Now.AddSeconds(seconds)
        Do Until cond()
            If Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function
End Module

' What a user's typing, focus change or held mouse button raises on a control.
Friend Module UserInput
    Public Sub Raise(c As Control, method As String, e As EventArgs)
        Dim m = c.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing)
        m.Invoke(c, {e})
    End Sub

    ''' <summary>Types text into a box and leaves it (its Validated runs).</summary>
    Public Sub Type(box As TextBox, text As String)
        box.Text = text
        Raise(box, "OnValidated", EventArgs.Empty)
    End Sub

    ''' <summary>Runs action after ms milliseconds while the caller keeps pumping messages.</summary>
    Public Function After(ms As Integer, action As Action) As Timer
        Dim t As New Timer With {.Interval = ms}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               action()
                           End Sub
        t.Start()
        Return t
    End Function
End Module

' Mono's file dialogs: the file name box and the Open/Save button, filled and pressed as a user would.
Friend Module FileDialogs
    Private Function All(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    Public Sub Answer(dialog As Form, fileName As String)
        Dim box = All(dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        box.Text = fileName
        All(dialog).OfType(Of Button)().First(Function(b) {"Save", "Open"}.Contains(b.Text.Replace("&", ""))).PerformClick()
    End Sub
End Module
