' An About form that shows product details from the application's assembly metadata and, when the
' button is clicked, downloads a version string from a settings-formatted URL and compares it with
' the running version. CheckVersion first tries a direct download. If that fails, it asks for
' credentials in a ProxyLogin dialog and retries once. The downloaded text is stored in the field
' ver, which OnlineVerzeJeNovejsi then parses, so CheckVersion must run before the comparison.
' RezimAktualizace records that a newer version was found and makes later clicks return at once.
Imports System.Net

Public Class About

    ''' <summary>
    ''' Holds the raw downloaded version text; it stays empty until a check returns something.
    ''' </summary>
    Dim ver As String = ""
    ''' <summary>
    ''' Becomes True only when the remote version is newer; About_Load resets it each time the form
    ''' loads.
    ''' </summary>
    Dim RezimAktualizace As Boolean = False

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RezimAktualizace = False

        Label5.Text &= My.Application.Info.ProductName

        Label6.Text &= My.Application.Info.CompanyName
        ' The Homepage setting is a format string with {0} replaced by the product name. The link
        ' click handler builds the same address.
        LinkLabel1.Text &= String.Format(My.Settings.Homepage, Me.ProductName)
        TextBox1.Text = My.Application.Info.Description
        Label3.Text = My.Application.Info.Version.ToString
    End Sub

    'zpracování informace o verzi vzdáleného produktu
    Private Function CheckVersion() As String

        Dim webClient As New WebClient()
        Dim MyCredential As NetworkCredential = Nothing
        Dim myCache As CredentialCache = Nothing

        Dim username As String = ""
        Dim password As String = ""
        Dim domain As String = ""
        Dim OnlineVer As String = ""

        '1. Pokus - standardní připojení bez proxy:
        Dim url As String = String.Format(My.Settings.NewVersionURL, Me.ProductName)
        Dim Err As String = ""

        ' A failed first attempt is recorded in Err, and only a non-empty Err leads to the proxy
        ' retry; the status bar shows the error meanwhile.
        Try
            OnlineVer = webClient.DownloadString(url)
        Catch ex As Exception
            Err = ex.Message
            sb.Text = ex.Message
        End Try


        ' Lets the form repaint the status text before the modal credentials dialog opens.
        Application.DoEvents()

        If Err <> "" Then
            'chyba při 1. Pokusu - zkusíme s pomocí proxy - dotažení autentifikačních údajů:
            Dim f As New ProxyLogin()
            Dim ult As DialogResult = f.ShowDialog(Me)

            If ult = Windows.Forms.DialogResult.OK Then
                '2. Pokus - připojení s autentifikací s pomocí proxy:
                If f.UsernameTextBox.Text.Contains("\") Then
                    domain = f.UsernameTextBox.Text.Split("\")(0)
                    username = f.UsernameTextBox.Text.Split("\")(1)
                Else
                    username = f.UsernameTextBox.Text
                End If

                password = f.PasswordTextBox.Text

                myCache = New CredentialCache
                MyCredential = New NetworkCredential(username, password, domain)

                'NEJASNÉ CO přesně NASTAVUJE tato metoda:
                myCache.Add(New Uri(url), "basic", MyCredential)

                'přidelení práv:
                webClient.Proxy.Credentials = MyCredential

                Try
                    OnlineVer = webClient.DownloadString(url)

                Catch ex As Exception
                    Err = ex.Message
                End Try

            End If '1x OK

        End If

        ' An empty result covers both a failed download and a server that returned empty text, and
        ' callers treat "" as no version in either case.
        If OnlineVer = "" Then
            sb.Text = funkce.Msg(42) & vbNewLine & "(" & Err & ")"
        End If

        webClient.Dispose()
        Return OnlineVer

    End Function

    Private Sub FsButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FsButton1.Click
        ' After a newer version has been found, further clicks do nothing here.
        If RezimAktualizace Then Return
        Label4.Text = "---"
        sb.Text = funkce.Msg(46)
        My.Application.DoEvents()

        If Not RezimAktualizace Then
            ver = CheckVersion()
            ' The check failed, so the status text set by CheckVersion stays visible and the flag
            ' is left unchanged.
            If ver = "" Then Return

            Label4.Text = ver

            If OnlineVerzeJeNovejsi() Then
                RezimAktualizace = True
                sb.Text = funkce.Msg(43)
                FsButton1.Text = funkce.Msg(44)
            Else
                RezimAktualizace = False
                sb.Text = funkce.Msg(45)
            End If
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start(String.Format(My.Settings.Homepage, Me.ProductName))
    End Sub

    Private Function OnlineVerzeJeNovejsi() As Boolean

        Dim arLocal(3) As Integer
        Dim arRemote(3) As Integer
        Dim j As Integer = 0

        Try
            arLocal(0) = My.Application.Info.Version.Major
            arLocal(1) = My.Application.Info.Version.Minor
            arLocal(2) = My.Application.Info.Version.Build
            arLocal(3) = My.Application.Info.Version.Revision

            ' Remote parts fill the slots in the order they appear, and missing parts stay 0, so
            ' "2.1" compares as 2.1.0.0; an equal version is not newer. A fifth or non-numeric part
            ' throws, and the result stays False.
            For Each i As String In ver.Split(".")
                arRemote(j) = CInt(i)
                j += 1
            Next

            If arLocal(0) > arRemote(0) Then Return False
            If arLocal(0) < arRemote(0) Then Return True
            If arLocal(1) > arRemote(1) Then Return False
            If arLocal(1) < arRemote(1) Then Return True
            If arLocal(2) > arRemote(2) Then Return False
            If arLocal(2) < arRemote(2) Then Return True
            Return arLocal(3) < arRemote(3)

        Catch ex As Exception
            sb.Text = ex.Message
        End Try

        Return False
    End Function

End Class
