Imports System.Diagnostics
Imports System.IO
Imports System.Reflection

''' <summary>
''' Drives the programs as a user would: dialogs that open while an action runs are handed, in the
''' order they open, to the answers given; EEcmd runs as its own process.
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
                                   ' Posted, so that a dialog that the answer opens is answered too.
                                   Dim odpoved As Action(Of Form) = answers(i - 1)
                                   f.BeginInvoke(Sub()
                                                     Try
                                                         odpoved(f)
                                                     Catch ex As Exception
                                                         chyba = If(chyba, ex)
                                                         f.Close()
                                                     End Try
                                                 End Sub)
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

    ''' <summary>Clicks the dialog's button that shows this text.</summary>
    Public Sub Click(ByVal f As Form, ByVal text As String)
        All(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    ''' <summary>Answers a save-file dialog with this full path.</summary>
    Public Sub SaveAs(ByVal f As Form, ByVal path As String)
        All(f).OfType(Of ComboBox).First(Function(c) c.GetType() = GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        Click(f, "Save")
    End Sub

    Private Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ''' <summary>A field of the object, private ones too.</summary>
    Public Function Field(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(o)
    End Function

    ''' <summary>Runs a private member of the object, as its own events would.</summary>
    Public Function Invoke(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Try
            Return o.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static).Invoke(o, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>
    ''' Runs EEcmd with these arguments and returns what it printed. With an answer, it runs in a
    ''' terminal (script), which its Y/N question reads a key from.
    ''' </summary>
    Public Function EEcmd(ByVal answer As String, ByVal ParamArray args() As String) As String
        Dim prikaz As String = "mono " & String.Join(" ", {Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EEcmd.exe")}.Concat(args).Select(Function(a) "'" & a & "'"))
        Dim p As Process = Process.Start(New ProcessStartInfo(If(answer Is Nothing, "sh", "script"), If(answer Is Nothing, "-c """ & prikaz & """", "-qec """ & prikaz & """ /dev/null")) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True})
        Dim vystup As New Text.StringBuilder
        If answer IsNot Nothing Then
            Dim znak As Integer = 0
            Do Until vystup.ToString.EndsWith("[Y/N]?") OrElse znak < 0
                znak = p.StandardOutput.Read()
                vystup.Append(ChrW(Math.Max(znak, 0)))
            Loop
            Threading.Thread.Sleep(300)
            p.StandardInput.Write(answer)
            p.StandardInput.Flush()
        End If
        vystup.Append(p.StandardOutput.ReadToEnd)
        p.WaitForExit()
        Return vystup.ToString
    End Function
End Module
