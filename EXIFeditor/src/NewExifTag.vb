''' <summary>
''' Dialog for picking an EXIF tag from FlatComboBox1 and typing a value for it. ZobrazTag refreshes
''' the tag number (decimal or hex), the type code and type text whenever the tag or base changes,
''' and enables or disables GlassButton1. SetValidation checks TextBox1 against the type code held
''' as text in TextBox3 and stores the outcome in spravne_zadani. GlassButton1 reruns that check,
''' then copies tag, value and type into the public properties and returns OK so the caller reads
''' them; GlassButton2 returns Cancel. AllowUNDEFINED is read only inside ZobrazTag, so it must be
''' set before a tag is chosen.
''' </summary>
Public Class NewExifTag
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number base for the tag display in TextBox2, taken from the radio buttons' Tag; any value
    ''' other than 16 is shown as decimal.
    ''' </summary>
    Dim tag_base As Integer = 10
    Dim EXIFTag As Integer
    Dim EXIFval As String
    Dim EXIFtyp As Short
    ''' <summary>
    ''' Outcome of the latest SetValidation; GlassButton1_Click reads it straight after calling
    ''' SetValidation.
    ''' </summary>
    Dim spravne_zadani As Boolean = False
    Dim PridavatUNDEFINED As Boolean = False
    Public Property EXIFSelectedTag() As Integer
        Get
            Return EXIFTag
        End Get
        Set(ByVal value As Integer)
            EXIFTag = value
        End Set
    End Property
    Public Property EXIFType() As Short
        Get
            Return EXIFtyp
        End Get
        Set(ByVal value As Short)
            EXIFtyp = value
        End Set
    End Property
    Public Property EXIFValue() As String
        Get
            Return EXIFval
        End Get
        Set(ByVal value As String)
            EXIFval = value
        End Set
    End Property
    Public Property AllowUNDEFINED() As Boolean
        Get
            Return PridavatUNDEFINED
        End Get
        Set(ByVal value As Boolean)
            PridavatUNDEFINED = value
        End Set
    End Property

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
    End Sub

    Private Sub FlatComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlatComboBox1.SelectedIndexChanged
        If FlatComboBox1.SelectedItem Is Nothing Then Exit Sub
        ZobrazTag()
        ' The value is cleared so text typed for the previous tag is not kept for a tag that may
        ' have another type.
        TextBox1.Text = ""
    End Sub
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        ' The radio button's Tag is converted with CInt, e.g. "16" gives 16. This handler runs on
        ' both checking and unchecking, since CheckedChanged fires for either change.
        tag_base = CInt(CType(sender, RadioButton).Tag)
        ZobrazTag()
    End Sub

    Private Sub ZobrazTag()
        If FlatComboBox1.SelectedItem Is Nothing Then Exit Sub
        Select Case tag_base
            Case 10
                TextBox2.Text = (DirectCast(FlatComboBox1.SelectedItem, ExifReader.ExifReader.EXIFnamesClass).IDtag)
            Case 16
                ' Hex gives uppercase digits with no prefix, e.g. tag 271 shows as "10F".
                TextBox2.Text = Hex(DirectCast(FlatComboBox1.SelectedItem, ExifReader.ExifReader.EXIFnamesClass).IDtag)
            Case Else
                TextBox2.Text = (DirectCast(FlatComboBox1.SelectedItem, ExifReader.ExifReader.EXIFnamesClass).IDtag)
        End Select
        Dim typ As Integer
        ' The type code comes from the tag id alone, with Nothing passed as the first argument.
        typ = ExifReader.ExifReader.EXIFtype(Nothing, DirectCast(FlatComboBox1.SelectedItem, ExifReader.ExifReader.EXIFnamesClass).IDtag)
        ' SetValidation branches on this text, so it must always match the selected tag.
        TextBox3.Text = typ
        TextBox4.Text = ExifReader.ExifReader.EXIFTypeToString(typ, False)
        ToolTip1.SetToolTip(TextBox1, ExifReader.ExifReader.EXIFTypeToString(typ, True))
        ' An undefined type blocks OK unless AllowUNDEFINED is set. This is recomputed on every tag or
        ' base change.
        If typ = ExifReader.ExifReader.TagTypes.Undefined And Not AllowUNDEFINED Then
            GlassButton1.Enabled = False
        Else
            GlassButton1.Enabled = True
        End If
    End Sub
    Private Sub NewExifTag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tag_base = 10
    End Sub
    Private Sub SetValidation()
        'kontrola spravneho zadani
        ' Each check starts afresh, so an error left by an earlier value or tag does not stay.
        err.SetError(TextBox1, Nothing)
        Select Case TextBox3.Text
            Case "1", "3", "4", "9"
                ' One whole number within the type's range, as EXIFTypeToString describes it.
                Dim cislo As Long
                ' For example, type "3" allows 0 to 65535, so "70000" fails, and type "9" allows
                ' the full Integer range including negatives.
                Dim nejvic As Long = If(TextBox3.Text = "1", 255, If(TextBox3.Text = "3", 65535, If(TextBox3.Text = "4", UInteger.MaxValue, Integer.MaxValue)))
                If Not Long.TryParse(TextBox1.Text, cislo) OrElse cislo > nejvic OrElse cislo < If(TextBox3.Text = "9", Integer.MinValue, 0) Then
                    err.SetError(TextBox1, Msg(19))
                    StatusBar1.Panels(0).Text = Msg(19)
                End If
            Case "2"
                Dim neplatny As Boolean = False
                For Each ch As Char In TextBox1.Text
                    ' Codes 32 to 127 pass. Anything else, such as a tab (9) or a character above
                    ' 127, marks the text invalid.
                    If Asc(ch) > 127 Or Asc(ch) < 32 Then neplatny = True
                Next
                If neplatny Then
                    err.SetError(TextBox1, Msg(20))
                    StatusBar1.Panels(0).Text = Msg(20)
                End If
            Case "5", "10"
                ' Empty input becomes "/", which splits into two empty parts that IsNumeric
                ' rejects, so an empty value is flagged.
                If TextBox1.Text = "" Then TextBox1.Text = "/"
                Dim poleStr() As String
                Dim spravny_zlomek As Boolean = True
                Try
                    poleStr = TextBox1.Text.Split("/"c)
                    ' "3/4" gives two numeric parts and passes. "3" has no second part, so
                    ' poleStr(1) throws, and the Catch marks it invalid.
                    If IsNumeric(poleStr(0)) And IsNumeric(poleStr(1)) Then spravny_zlomek = True Else spravny_zlomek = False
                Catch
                    spravny_zlomek = False
                End Try
                If Not spravny_zlomek Then
                    err.SetError(TextBox1, Msg(21))
                    StatusBar1.Panels(0).Text = Msg(21)
                End If
        End Select
        ' The error provider is the only record of validity.
        spravne_zadani = err.GetError(TextBox1) = ""

    End Sub
    Private Sub TextBox1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Leave
        With TextBox1
            .BackColor = Color.Linen
            .ForeColor = Color.DimGray
        End With
        ' Leaving the box is the usual trigger for validation, so the error marker appears as soon
        ' as focus moves on.
        SetValidation()
    End Sub
    Private Sub TextBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        With TextBox1
            .BackColor = Color.LightSkyBlue
            .ForeColor = Color.Black
        End With
        ' This hides the marker while the user edits. spravne_zadani keeps its old value until
        ' SetValidation runs again.
        err.SetError(TextBox1, Nothing)
    End Sub

    Private Sub GlassButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlassButton1.Click
        ' Validation is rerun so the decision uses the current text whether or not the Leave event
        ' has fired.
        SetValidation()
        If Not spravne_zadani Then Exit Sub
        Dim pom As Object = FlatComboBox1.SelectedItem
        If pom Is Nothing Then Exit Sub
        Dim newVal As String = TextBox1.Text
        Dim newTag As Integer = DirectCast(FlatComboBox1.SelectedItem, ExifReader.ExifReader.EXIFnamesClass).IDtag
        ' The type is looked up again from the tag rather than parsed back from TextBox3.
        Dim newType As Short = ExifReader.ExifReader.EXIFtype(Nothing, newTag)
        EXIFSelectedTag = newTag
        EXIFValue = newVal
        EXIFType = newType
        ' Setting DialogResult on a modally shown form closes it, and the caller then reads the
        ' properties.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub GlassButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlassButton2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
