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
        t.Start()
        Dim result = show()
        t.Dispose()
        If failure IsNot Nothing Then Throw New Exception("answering " & formName, failure)
        Return result
    End Function

    Public Function Find(Of T As Control)(root As Control, name As String) As T
        Return CType(root.Controls.Find(name, True).First(), T)
    End Function

    Public Sub Click(root As Control, name As String)
        Find(Of System.Windows.Forms.Button)(root, name).PerformClick()
    End Sub

End Module
