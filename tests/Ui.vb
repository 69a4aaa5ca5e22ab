Imports System.Reflection

''' <summary>
''' Drives the editor's windows as a user would: dialogs that open while an action runs are handed,
''' in the order they open, to the answers given.
''' </summary>
Public Module Ui
    Public Sub Drive(ByVal start As Action, ByVal ParamArray answers() As Action(Of Form))
        Dim chyba As Exception = Nothing
        Dim i As Integer = 0
        Dim videne As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If videne.Contains(f) OrElse Not f.Visible OrElse i >= answers.Length Then Continue For
                                   videne.Add(f)
                                   i += 1
                                   Try
                                       answers(i - 1)(f)
                                   Catch ex As Exception
                                       chyba = If(chyba, ex)
                                       f.Close()
                                   End Try
                               Next
                           End Sub
        t.Start()
        Try
            start()
        Finally
            t.Dispose()
        End Try
        If chyba IsNot Nothing Then Throw New Exception("A dialog's answer failed", chyba)
        Assert.Equal(answers.Length, i)
    End Sub

    ''' <summary>Runs a private member of the object, as its own events would.</summary>
    Public Function Invoke(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Try
            Return o.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static).Invoke(o, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function
End Module
