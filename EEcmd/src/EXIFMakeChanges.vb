Imports System.Drawing
Imports System.Drawing.Imaging
Imports ExifReader
Imports EXIFeditor.EXIFeditor

''' <summary>
''' Applies each queued change in SeznamZmenCMD to the bitmap's EXIF data and reports the outcome as
''' a string. ZapsatZmeny picks the operation from which of the old and new values is empty. Adding
''' a tag goes through ModifyTag, which writes according to the tag type. Deleting calls
''' EXIFRemoveTag. Each operation returns "OK" or an error message, and failures are joined as "tag:
''' message" separated by " | ".
''' </summary>
Module EXIFMakeChanges

    Public Function ZapsatZmeny(ByRef bmp As Bitmap) As String
        Dim ExifNazvy As ArrayList = ExifReader.ExifReader.GetEXIFnames("")
        Dim vysledek As String = ""
        Dim chyby As String = ""
        Dim Zmena As PopisZmen

        ' When both values are empty, the tag is first written and then removed, and only the
        ' removal's result is checked.
        For Each Zmena In SeznamZmenCMD
            If Zmena.StaraHodnota = String.Empty Then
                'Nový tag
                vysledek = AddNewTag(bmp, Zmena, ExifNazvy)
            End If

            If Zmena.NovaHodnota = String.Empty Then
                'Delete tag
                vysledek = DelTag(bmp, Zmena, ExifNazvy)
            End If

            If Zmena.NovaHodnota <> String.Empty And Zmena.StaraHodnota <> String.Empty Then
                'Modify existing tag
                vysledek = ModifyTag(bmp, Zmena, ExifNazvy)
            End If

            'a failed change is kept with its tag, so that a later one does not hide it
            If vysledek <> "OK" Then chyby &= If(chyby = "", "", " | ") & Zmena.Tag & ": " & vysledek
        Next
        ' With no failures this returns the last change's result, which is "OK". If SeznamZmenCMD
        ' is empty, it returns "".
        Return If(chyby = "", vysledek, chyby)
    End Function

    Public Function AddNewTag(ByRef bmp As Bitmap, ByVal z As PopisZmen, ByVal ExifNazvy As ArrayList) As String
        'ModifyTag zapise tag podle typu a prida ho, pokud chybi
        Return ModifyTag(bmp, z, ExifNazvy)
    End Function

    Public Function DelTag(ByRef bmp As Bitmap, ByVal z As PopisZmen, ByVal ExifNazvy As ArrayList) As String
        Dim ID As Integer = z.Tag

        DelTag = ""
        Try
            ' Any exception from the removal is returned as its message, so the caller's loop goes
            ' on to the next change.
            ExifReader.ExifReader.EXIFRemoveTag(bmp, ID)
            DelTag = "OK"
        Catch ex As Exception
            DelTag = ex.Message
        End Try
    End Function

    Public Function ModifyTag(ByRef bmp As Bitmap, ByVal z As PopisZmen, ByVal ExifNazvy As ArrayList) As String
        Dim ID As Integer = z.Tag
        Dim typ As ExifReader.ExifReader.TagTypes
        ' This runs before the Try, so an exception from ProcessValue reaches the caller instead
        ' of being returned as a message.
        Dim value As String = OpenAdvancedFeatures.ProcessValue(bmp, z)
        Dim cisla() As String

        'Hodnota
        typ = z.Type

        ModifyTag = ""
        Try
            'Zápis nové hodnoty podle typu
            Select Case typ
                Case ExifReader.ExifReader.TagTypes.String, _
                     ExifReader.ExifReader.TagTypes.Undefined, _
                     ExifReader.ExifReader.TagTypes.Byte
                    ExifReader.ExifReader.EXIFwrite(bmp, ID, value)
                Case ExifReader.ExifReader.TagTypes.Short
                    ' A non-numeric value makes CType throw, and its message is returned.
                    ExifReader.ExifReader.EXIFwrite(bmp, ID, CType(value, Int32))
                Case ExifReader.ExifReader.TagTypes.ULong, _
                     ExifReader.ExifReader.TagTypes.SLong
                    ExifReader.ExifReader.EXIFwrite(bmp, ID, CType(value, Int32))
                Case ExifReader.ExifReader.TagTypes.URational, _
                     ExifReader.ExifReader.TagTypes.SRational
                    ' A rational needs "numerator/denominator": "72/1" writes 72 and 1. Without a
                    ' slash, Msg(15) is returned and nothing is written.
                    If value.IndexOf("/") = -1 Then
                        ModifyTag = Msg(15)
                        Exit Function
                    Else
                        cisla = value.Split("/")
                        ExifReader.ExifReader.EXIFwrite(bmp, ID, CType(cisla(0), Integer), CType(cisla(1), Integer))
                    End If
            End Select

            ModifyTag = "OK"

        Catch ex As Exception
            ModifyTag = ex.Message
            Exit Function
        End Try
    End Function
End Module
