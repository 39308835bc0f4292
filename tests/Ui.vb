<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the modal windows that a test opens: a timer in the modal loop finds the open
''' form by its class name and runs the test's action on it (which clicks a button).
''' </summary>
Public Module Ui

    Public Function Answer(Of R)(formName As String, act As Action(Of Form), show As Func(Of R)) As R
        Dim failure As Exception = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o.GetType().Name = formName AndAlso o.Visible)
                If f Is Nothing Then Return
                t.Stop()
                Try
                    act(f)
                Catch ex As Exception
                    failure = ex
                    f.Close()
                End Try
            End Sub
        ' A window left open by a failed action is closed after 20 s, so no test can hang.
        Dim deadline = Now.AddSeconds(20)
        Dim guard As New Timer With {.Interval = 500}
        AddHandler guard.Tick,
            Sub()
                If Now < deadline Then Return
                guard.Stop()
                failure = New TimeoutException(formName & " was still open")
                For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToArray()
                    f.Close()
                Next
            End Sub
        t.Start() : guard.Start()
        Dim result = show()
        t.Dispose() : guard.Dispose()
        If failure IsNot Nothing Then Throw New Exception("answering " & formName, failure)
        Return result
    End Function

    Public Sub Answer(formName As String, act As Action(Of Form), show As Action)
        Answer(formName, act, Function()
                                  show()
                                  Return 0
                              End Function)
    End Sub

    Public Function Find(Of T As Control)(root As Control, name As String) As T
        Return CType(root.Controls.Find(name, True).First(), T)
    End Function

    Public Sub Click(root As Control, name As String)
        Find(Of System.Windows.Forms.Button)(root, name).PerformClick()
    End Sub

    ''' <summary>Shows the controls on a new form, as a host program would.</summary>
    Public Function Host(ParamArray controls As Control()) As Form
        Dim f As New System.Windows.Forms.Form With {.Width = 400, .Height = 300}
        Dim top = 0
        For Each c In controls
            c.Top = top : top += c.Height + 4
            f.Controls.Add(c)
        Next
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Reads a control's protected or private field, such as its inner button.</summary>
    Public Function Field(o As Object, name As String) As Object
        Dim t = o.GetType()
        Do Until t Is Nothing
            ' A WithEvents field is stored under its name with a leading underscore.
            Dim fi = If(t.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance),
                        t.GetField("_" & name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance))
            If fi IsNot Nothing Then Return fi.GetValue(o)
            t = t.BaseType
        Loop
        Throw New MissingFieldException(name)
    End Function

    ''' <summary>Raises a control's protected On... method, as a mouse click or hover would.</summary>
    Public Sub Raise(c As Object, method As String, Optional e As EventArgs = Nothing)
        e = If(e, EventArgs.Empty)
        Dim m = c.GetType().GetMethods(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).
            First(Function(x) x.Name = method AndAlso x.GetParameters().Length = 1 AndAlso x.GetParameters()(0).ParameterType.IsInstanceOfType(e))
        m.Invoke(c, {e})
    End Sub

    ''' <summary>Pumps messages until the condition holds or the time runs out.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim until = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Puts a recording xdg-open first on PATH, runs the action and returns what it was asked to open.
    ''' </summary>
    Public Function Opened(act As Action) As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "opener" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim log = IO.Path.Combine(dir, "log")
        IO.File.WriteAllText(IO.Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > " & log & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(dir, "xdg-open")).WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", dir & ":" & path)
        Try
            act()
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Assert.True(WaitFor(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllText(log) <> "", 5), "nothing was opened")
        Return IO.File.ReadAllText(log)
    End Function

    ''' <summary>Answers the message box that act opens with button, and returns its message.</summary>
    Public Function Said(button As String, act As Action) As String
        Dim text As String = Nothing
        Answer("frmMessageBox", Sub(f)
                                    text = Find(Of Control)(f, "lblMessage").Text
                                    Ui.Click(f, button)
                                End Sub, act)
        Return text
    End Function

End Module
