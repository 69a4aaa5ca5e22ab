''' <summary>
''' Starts the editor through its real entry point and checks, from inside its message loop, that
''' the default Form1 instance has its title, tooltip, laid-out controls and disabled buttons; a
''' second test checks EEcmd's help and error output. A failure inside the tick handler is kept, the
''' window is closed, and the failure is rethrown once the loop has ended.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub EditorStartsWithItsWindowAndMessages()
        ' The program's own entry point runs the Form1 default instance; once it shows, it is read
        ' and closed.
        Dim t As New Timer With {.Interval = 100}
        Dim chyba As Exception = Nothing
        ' The WinForms timer ticks on the UI thread only once Main's message loop is running, and
        ' it stops itself at once, so the checks run a single time.
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Dim okno As Form1 = Application.OpenForms.OfType(Of Form1).Single
                               Try
                                   Assert.Same(Global.EXIFeditor.My.MyProject.Forms.Form1, okno)
                                   Assert.Equal("EXIFeditor", okno.Text)
                                   Assert.Equal("About EXIFeditor", okno.ToolTip1.GetToolTip(okno.FsButton1))
                                   For Each c As Control In okno.Controls
                                       Assert.True(okno.ClientRectangle.Contains(c.Bounds) AndAlso c.Width > 0, c.Name)
                                   Next
                                   For Each b As Button In okno.Controls.OfType(Of Button).Concat(okno.Panel1.Controls.OfType(Of Button))
                                       Assert.True(b.Text <> "", b.Name)
                                   Next
                                   ' With no photo and an empty queue, the buttons that need them are off.
                                   Assert.False(okno.GlassButton4.Visible)
                                   For Each b As Button In {okno.GlassButton2, okno.GlassButton3, okno.GlassButton5, okno.nahledButton, okno.infobutton, okno.ExportButton, okno.FsButton2, okno.FsButton5, okno.FsButton6, okno.FsButton8, okno.FsButton9}
                                       Assert.False(b.Enabled, b.Name)
                                   Next
                                   ' The button is disabled, so PerformClick raises no Click.
                                   okno.GlassButton5.PerformClick()
                               Catch ex As Exception
                                   chyba = ex
                               End Try
                               okno.Close()
                           End Sub
        t.Start()
        ' Invoke blocks until the form closes and Main returns, and the tick handler brings that
        ' about.
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        t.Dispose()
        If chyba IsNot Nothing Then Throw chyba
    End Sub

    <Fact>
    Public Sub EEcmdHelpsAndReportsAMissingListFile()
        ' A null answer runs EEcmd under sh with no terminal; with no arguments it prints its
        ' banner, and with one argument it prints its usage.
        Assert.StartsWith("EECMD - COMMAND-LINE UTILITY", EEcmd(Nothing))
        Assert.Contains("EEcmd usage:", EEcmd(Nothing, "only-one-argument"))
        Assert.Contains("The SOAP file 'missing.soap' was not found.", EEcmd(Nothing, "missing.soap", "photo.jpg"))
    End Sub
End Class
