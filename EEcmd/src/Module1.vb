Imports System, System.Collections, System.ComponentModel
Imports System.Diagnostics, System.Drawing, System.Drawing.Imaging
Imports System.IO, System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Soap

Imports EXIFeditor.EXIFeditor

Module Module1

    Const HELP As String = "EECMD - COMMAND-LINE UTILITY FOR BATCH EXIF TAG MODIFICATION" & vbCrLf & _
                           "http://www.exif-tools.example/" & vbCrLf & _
                           "------------------------------------------------------------" & vbCrLf & vbCrLf & _
                           "EEcmd usage:  EEcmd <soap_file> [<jpeg_file> | <directory>] [-sub]" & vbCrLf & vbCrLf & _
                           "Arguments:" & vbCrLf & vbCrLf & _
                           vbTab & "<soap_file>" & vbTab & "A file, created using EXIFeditor before. It contains EXIF tag modification list." & vbCrLf & _
                           vbTab & "<jpeg_file>" & vbTab & "A one JPEG file to process." & vbCrLf & _
                           vbTab & "<directory>" & vbTab & "A full directory path. All JEPG files in all subdirectories will be processed." & vbCrLf & vbCrLf & _
                           "Examples:" & vbCrLf & vbCrLf & _
                           "EEcmd RemoveArtistInfo.soap C:\MyDocuments\Photos\image1.jpg" & vbCrLf & _
                           "EEcmd RemoveArtistInfo.soap C:\MyDocuments\Photos\" & vbCrLf

    Const JPEG_QUALITY As Integer = 100
    Const JPEG_COMPRESSION As Integer = 20

    Private SOAPfile As String
    Private RootPath As String
    ''' <summary>
    ''' Sized for exactly the two parameters Main puts in slots 0 and 1 before any file is saved;
    ''' UlozitSoubor passes the same object to every Save.
    ''' </summary>
    Private ep As New EncoderParameters(2)
    ''' <summary>
    ''' Resolved once, when the module is first used; GetEncoderInfo leaves it Nothing if GDI+
    ''' offers no encoder with the image/jpeg MIME type.
    ''' </summary>
    Private cod As ImageCodecInfo = GetEncoderInfo("image/jpeg")
    Private isDir As Boolean = False

    ''' <summary>
    ''' Replaced by the deserialized list in Main before the first photo is processed; declared
    ''' Public, so code outside this module can reach it.
    ''' </summary>
    Public SeznamZmenCMD As ArrayList = New ArrayList
    ''' <summary>
    ''' Full paths of the photos to change: every .jpg and .jpeg under RootPath when it is a
    ''' directory, else RootPath alone.
    ''' </summary>
    Private SeznamSouboru As ArrayList = New ArrayList

    Sub Main()
        Dim bmp As Bitmap
        Dim chyby, ok, total As Integer
        Dim msg As String
        Dim response As ConsoleKeyInfo

        'startup init
        funkce.MsgRead("")
        ok = 0
        chyby = 0
        total = 0
        bmp = Nothing
        msg = ""
        response = Nothing

        'get command-line parameters
        If My.Application.CommandLineArgs.Count <> 2 Then
            DisplayHelp()
            Exit Sub
        Else
            ' Only exactly two arguments get here; any other count has printed HELP and ended the
            ' run.
            SOAPfile = My.Application.CommandLineArgs(0)
            RootPath = My.Application.CommandLineArgs(1)
        End If

        'check wheter SOAPfile exists
        If Not System.IO.File.Exists(SOAPfile) Then
            System.Console.WriteLine(String.Format("The SOAP file '{0}' was not found. Check path and try again.", SOAPfile))
            Exit Sub
        End If

        'check wheter file(s) exist(s)
        isDir = False
        ' A path that is an existing file is taken as one photo whatever its extension; only a
        ' path that is not a file is tried as a directory.
        If Not System.IO.File.Exists(RootPath) Then
            If Not System.IO.Directory.Exists(RootPath) Then
                System.Console.WriteLine(String.Format("The file or directory '{0}' was not found. Check path and try again.", RootPath))
                Exit Sub
            Else
                isDir = True
            End If
        End If

        'Nastavení komprese u JPEG pokud je to JPEG
        ep.Param(0) = New EncoderParameter(Encoder.Quality, JPEG_QUALITY)
        ep.Param(1) = New EncoderParameter(Encoder.Compression, JPEG_COMPRESSION)

        'get SOAP list items
        SeznamZmenCMD = GetSoap()
        ' GetSoap has already printed the reason when it returns Nothing.
        If SeznamZmenCMD Is Nothing Then Exit Sub

        'list all files to process
        If isDir = True Then
            SeznamSouboru = GetJPEGFiles()
            System.Console.Write(String.Format("You are about to change {0} file(s). Continue [Y/N]?", SeznamSouboru.Count))
            ' Only the Y key goes on; any other key, N included, cancels. A single file is
            ' processed with no prompt.
            response = System.Console.ReadKey()
            System.Console.WriteLine()
            If response.Key <> ConsoleKey.Y Then
                System.Console.WriteLine("Cancelled, exiting...")
                Exit Sub
            End If
        Else
            SeznamSouboru.Add(RootPath)
        End If

        'Main cycle
        System.Console.WriteLine("Processing file(s)...")
        System.Console.WriteLine("start " & Now.ToShortDateString & " " & Now.ToShortTimeString)
        System.Console.WriteLine("---------------------------------------")
        For Each Soubor As String In SeznamSouboru
            Try
                ' A Bitmap opened from a file keeps that file locked until it is disposed, which
                ' is why UlozitSoubor saves to a temporary file and disposes before copying over
                ' the original.
                bmp = New Bitmap(Soubor)
                ' msg is built in steps so an error line shows how far the file got: if
                ' ZapsatZmeny throws, msg is still empty; if saving fails, msg holds both parts
                ' and the error text appears again in the exception message.
                msg = "changing:" & EXIFMakeChanges.ZapsatZmeny(bmp) & " "
                Dim ulozeni As String = UlozitSoubor(bmp, Soubor)
                msg = msg & "saving:" & ulozeni & " "
                ' A failed save is turned into an exception so the file is counted under errors
                ' and printed by the same Catch.
                If ulozeni <> "OK" Then Throw New IOException(ulozeni)
                bmp = Nothing
                System.Console.WriteLine(String.Format("{0}" & vbTab & msg & " - OK", Path.GetFileName(Soubor)))
                ok += 1
            Catch ex As Exception
                System.Console.WriteLine(String.Format("{0}" & vbTab & msg & " - error ({1})", Path.GetFileName(Soubor), ex.Message))
                ' UlozitSoubor sets bmp to Nothing through ByRef once it has disposed it, so this
                ' disposes a bitmap the save did not release.
                If bmp IsNot Nothing Then bmp.Dispose()
                chyby += 1
            End Try
            ' Reset so the next file's line does not carry this file's texts.
            msg = ""
            ' Counts every attempted file, so ok plus chyby equals total at the end.
            total += 1
        Next
        System.Console.WriteLine("---------------------------------------")
        System.Console.WriteLine("completed " & Now.ToShortDateString & " " & Now.ToShortTimeString)
        System.Console.WriteLine(String.Format("OK:{0}, Errors:{1}, Total:{2}", ok, chyby, total))
    End Sub

    Private Function GetSoap() As ArrayList

        Dim seznam As ArrayList
        Dim formatter As New SoapFormatter With {.Binder = New SeznamZmenBinder}

        Dim inf As Stream = Nothing

        'otevření souboru a deserializace
        Try
            ' Any failure, such as unreadable SOAP, a type the binder refuses, or a root object
            ' that is not an ArrayList (the CType), ends in the Catch, which prints the message
            ' and returns Nothing.
            inf = New FileStream(SOAPfile, FileMode.Open)
            seznam = CType(formatter.Deserialize(inf), ArrayList)
            inf.Close()
        Catch ex As Exception
            System.Console.WriteLine(ex.Message)
            ' inf is set only once the stream has opened, so this closes it when deserialization
            ' failed and skips it when opening did.
            If inf IsNot Nothing Then inf.Close()
            'an unreadable list is not applied
            seznam = Nothing
        End Try

        Return seznam

    End Function

    ''' <summary>
    ''' Lets a change list name only the types that the editor saves in it, so that a list file
    ''' cannot have any other type made.
    ''' </summary>
    Private Class SeznamZmenBinder
        Inherits SerializationBinder
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            ' Names are compared with FullName only and the assembly name is ignored; System.Int32
            ' matches Integer, while a name matching none of these seven types reaches the Throw.
            For Each t As Type In New Type() {GetType(ArrayList), GetType(Object()), GetType(Object), GetType(PopisZmen), GetType(String), GetType(Integer), GetType(Short)}
                If t.FullName = typeName Then Return t
            Next
            ' The exception stops Deserialize; GetSoap catches it and prints this message.
            Throw New SerializationException(String.Format("The SOAP file holds '{0}', which is not a part of a change list.", typeName))
        End Function
    End Class

    Private Function GetJPEGFiles() As ArrayList

        ' Both searches cover every subdirectory; .jpg results come first, then .jpeg, each in the
        ' order GetFiles returns them.
        Dim JPEGfiles As ArrayList = New ArrayList

        '.JPG
        JPEGfiles.AddRange( _
            System.IO.Directory.GetFiles(RootPath, "*.jpg", System.IO.SearchOption.AllDirectories))

        '.JPEG
        JPEGfiles.AddRange( _
            System.IO.Directory.GetFiles(RootPath, "*.jpeg", System.IO.SearchOption.AllDirectories))

        Return JPEGfiles

    End Function

    Private Sub DisplayHelp()
        System.Console.WriteLine(HELP)
    End Sub

    Private Function UlozitSoubor(ByRef im As Bitmap, ByVal Filename As String) As String
        Dim msg As String = ""
        ' GetTempFileName creates an empty file with a unique name, which Save overwrites; both
        ' the success and the failure path delete it afterwards.
        Dim tmpFilename As String = System.IO.Path.GetTempFileName

        Try
            im.Save(tmpFilename, cod, ep)
            ' The bitmap must be disposed before File.Copy, since it still holds the original file
            ' open; setting im to Nothing reaches the caller's variable through ByRef.
            im.Dispose()
            im = Nothing

            'overwrite original file
            System.IO.File.Copy(tmpFilename, Filename, True)
            System.IO.File.Delete(tmpFilename)
            msg = "OK"

        Catch ex As Exception
            msg = ex.Message
            System.IO.File.Delete(tmpFilename)
        End Try
        ' Returns "OK" or the exception text; Main treats anything but exactly "OK" as a failure.
        Return msg
    End Function

    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer
        Dim encoders() As ImageCodecInfo
        encoders = ImageCodecInfo.GetImageEncoders()
        ' There is no early exit, so the last encoder with a matching MIME type wins, and the
        ' result stays Nothing when none matches.
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                GetEncoderInfo = encoders(j)
            End If
        Next j
    End Function

End Module
