Option Strict On
Option Explicit On

Namespace My
    ' The editor's settings, added to the MySettings class that it shares with EEcmd. The addresses
    ' can be pointed elsewhere in EXIFeditor.exe.config.
    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' JPEG_quality is the only user-scoped setting here, so it is the only one with a setter;
        ''' its value is stored per user once My.Settings.Save runs, and 90 applies until then or
        ''' after Reset.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("90")>
        Public Property JPEG_quality() As Integer
            Get
                ' The settings indexer returns Object, so the stored value is unboxed to Integer
                ' here.
                Return CType(Me("JPEG_quality"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("JPEG_quality") = value
            End Set
        End Property

        ''' <summary>
        ''' Application-scoped settings are read-only through these properties, but the indexer can
        ''' still replace a value in memory for the running process.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.exif-tools.example/")>
        Public ReadOnly Property Homepage() As String
            Get
                Return CType(Me("Homepage"), String)
            End Get
        End Property

        ''' <summary>
        ''' The {0} placeholder marks where the caller's argument goes, so a replacement address in
        ''' the config file has to keep it.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.exif-tools.example/version.php?product={0}")>
        Public ReadOnly Property NewVersionURL() As String
            Get
                Return CType(Me("NewVersionURL"), String)
            End Get
        End Property

        ''' <summary>
        ''' As with NewVersionURL, a replacement address has to keep the {0} placeholder.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.exif-tools.example/camera.php?model={0}")>
        Public ReadOnly Property URL_Info_about_camera() As String
            Get
                Return CType(Me("URL_Info_about_camera"), String)
            End Get
        End Property

        ''' <summary>
        ''' Holds a bare file name rather than a full path.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("EXIFsubtags.xml")>
        Public ReadOnly Property File_EXIFsubtags() As String
            Get
                Return CType(Me("File_EXIFsubtags"), String)
            End Get
        End Property

        ''' <summary>
        ''' The placeholders are named tokens, unlike the numbered {0} of the address settings, and
        ''' {filename} and {homepage} each appear twice. The doubled quotes are Visual Basic
        ''' escapes, and the three pieces are joined with &amp; into one constant.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("<html><head><meta charset=""utf-8""><title>{filename}</title></head><body>" &
            "<h3>{filename}</h3><table border=""1"">{data}</table>" &
            "<p>{productname} {version}, <a href=""{homepage}"">{homepage}</a>, {date}</p></body></html>")>
        Public ReadOnly Property html_template() As String
            Get
                Return CType(Me("html_template"), String)
            End Get
        End Property
    End Class
End Namespace
