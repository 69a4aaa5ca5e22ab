Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Drives the About window through the main window: opening and closing it, checking for a newer
''' version against a local server, comparing versions, and keeping the JPEG quality option.
''' </summary>
Public Class AboutTests
    Inherits EditorTest

    ''' <summary>
    ''' Runs the action with NewVersionURL pointed at a server on this machine that answers every
    ''' request with the version; the server is stopped afterwards.
    ''' </summary>
    Private Sub Serve(ByVal verze As String, ByVal akce As Action)
        ' Port 0 lets the system choose a free port, which is read back from LocalEndpoint when
        ' the address is built.
        Dim server As New TcpListener(IPAddress.Loopback, 0)
        server.Start()
        ' The thread serves one connection after another until server.Stop makes AcceptTcpClient
        ' throw; the catch ends the loop. IsBackground keeps the thread from holding the test
        ' process open.
        Dim vlakno As New Thread(Sub()
                                     Try
                                         Do
                                             Using c As TcpClient = server.AcceptTcpClient(), s As NetworkStream = c.GetStream()
                                                 Dim pozadavek As New IO.StreamReader(s)
                                                 ' Reads request lines up to the blank line that ends
                                                 ' the headers. At end of stream ReadLine returns
                                                 ' Nothing, and Nothing = "" is True in Visual Basic,
                                                 ' so the loop stops there too.
                                                 Do Until pozadavek.ReadLine() = ""
                                                 Loop
                                                 ' The text is ASCII, so the character count in
                                                 ' Content-Length equals the body's byte count;
                                                 ' Connection: close and the Using block end each
                                                 ' response.
                                                 Dim odpoved As Byte() = System.Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & verze.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & verze)
                                                 s.Write(odpoved, 0, odpoved.Length)
                                             End Using
                                         Loop
                                     Catch ex As Exception
                                     End Try
                                 End Sub) With {.IsBackground = True}
        vlakno.Start()
        ' Writing through the indexer changes the setting only in memory; the test that uses Serve
        ' restores it with Reload.
        Global.EXIFeditor.My.MySettings.Default("NewVersionURL") = "http://127.0.0.1:" & CType(server.LocalEndpoint, IPEndPoint).Port & "/version?product={0}"
        Try
            akce()
        Finally
            ' Stopping the listener also ends the serving thread, and it runs even when the action
            ' throws.
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub AboutOpensBesideTheMainWindowAndTogglesClosed()
        ' The same button toggles About: the first click opens it at the main window's right edge,
        ' the second closes and disposes it and clears Module1.AboutWindow.
        Editor.FsButton1.PerformClick()
        Dim o As About = Module1.AboutWindow
        Assert.True(o.Visible)
        Assert.Equal({Editor.Left + Editor.Width, Editor.Top}, {o.Left, o.Top})
        Assert.Equal({"Product: EXIFeditor", "Company: EXIFeditor", "Homepage: http://www.exif-tools.example/", "Editor of the EXIF tags of JPEG photos.", "2.0.0.0"},
                     {o.Label5.Text, o.Label6.Text, o.LinkLabel1.Text, o.TextBox1.Text, o.Label3.Text})
        Editor.FsButton1.PerformClick()
        Assert.Null(Module1.AboutWindow)
        Assert.True(o.IsDisposed)
    End Sub

    ''' <summary>
    ''' Mono's WebClient leaves a 100-second timeout timer behind each request, and Mono can hang
    ''' unloading the tests' AppDomain while its timer thread still sorts timers; the requests of
    ''' this test are over, so their timers are ended here.
    ''' </summary>
    Private Shared Sub EndRequestTimers()
        ' Where the Scheduler type or its instance field does not exist, the ?. operators yield
        ' Nothing and the method returns without touching any timer.
        Dim planovac As Type = GetType(Timer).GetNestedType("Scheduler", Reflection.BindingFlags.NonPublic)
        Dim instance As Object = planovac?.GetField("instance", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)?.GetValue(Nothing)
        If instance Is Nothing Then Return
        ' ToList copies the timers first, so disposing them cannot change the collection while it
        ' is being enumerated.
        For Each t As Timer In CType(planovac.GetField("list", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(instance), IEnumerable).Cast(Of Timer).ToList
            t.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub CheckReadsTheServedVersionAndAsksForAProxyWhenItCannot()
        Editor.FsButton1.PerformClick()
        Dim o As About = Module1.AboutWindow
        Try
            Serve("9.0.0.0", Sub() o.FsButton1.PerformClick())
            Assert.Equal({"9.0.0.0", "A newer version is available.", "Newer version found"}, {o.Label4.Text, o.sb.Text, o.FsButton1.Text})
            ' Closing and reopening gives a fresh About window for the second check.
            Editor.FsButton1.PerformClick()
            Editor.FsButton1.PerformClick()
            o = Module1.AboutWindow
            Serve("1.0.0.0", Sub() o.FsButton1.PerformClick())
            Assert.Equal({"1.0.0.0", "This is the latest version."}, {o.Label4.Text, o.sb.Text})
            ' The server is stopped now, so the check fails, asks for proxy credentials, and is cancelled.
            Drive(Sub() o.FsButton1.PerformClick(), Sub(f) CType(f, ProxyLogin).Cancel_Button.PerformClick())
            Assert.StartsWith("The latest version could not be read." & vbNewLine & "(", o.sb.Text)
            Assert.Equal("---", o.Label4.Text)
        Finally
            ' Reload drops the in-memory address, and the timers are ended even when an assertion
            ' has failed.
            Global.EXIFeditor.My.MySettings.Default.Reload()
            EndRequestTimers()
        End Try
    End Sub

    <Fact>
    Public Sub VersionComparedPartByPart()
        Using o As New About
            Dim novejsi As Func(Of String, Boolean) = Function(v)
                                                          ' Sets the private field ver by reflection and then
                                                          ' calls the private comparison, so each case tests
                                                          ' only the comparison.
                                                          o.GetType().GetField("ver", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(o, v)
                                                          Return CBool(Invoke(o, "OnlineVerzeJeNovejsi"))
                                                      End Function
            Assert.True(novejsi("2.0.1.0"))
            Assert.True(novejsi("3.0.0.0"))
            Assert.False(novejsi("1.9.9.9"))
            Assert.False(novejsi("2.0.0.0"))
            Assert.True(novejsi("2.1"))
            Assert.False(novejsi("2"))
            ' A version that is not one is no newer version.
            o.sb.Text = ""
            Assert.False(novejsi("2.x.0.0"))
            Assert.NotEqual("", o.sb.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsKeepTheJpegQualityThatSavingStartsFrom()
        Dim nastaveni As Global.EXIFeditor.My.MySettings = Global.EXIFeditor.My.MySettings.Default
        Try
            ' FsButton3 opens the options dialog; the handler checks that it starts from the
            ' stored quality, sets 75 and confirms.
            Drive(Sub() Editor.FsButton3.PerformClick(),
                  Sub(f)
                      Dim d As frmOptions = CType(f, frmOptions)
                      Assert.Equal(CDec(nastaveni.JPEG_quality), d.NumericUpDown1.Value)
                      d.NumericUpDown1.Value = 75
                      d.OK_Button.PerformClick()
                  End Sub)
            ' Reload reads the saved value back, so the assertion shows that OK saved it rather
            ' than only changing it in memory.
            nastaveni.Reload()
            Assert.Equal(75, nastaveni.JPEG_quality)
            Using o As New FileDateOptions
                Assert.Equal(75D, o.NumericUpDown1.Value)
            End Using
        Finally
            ' Reset returns the quality to its default of 90 for the tests that follow.
            nastaveni.Reset()
        End Try
    End Sub
End Class
