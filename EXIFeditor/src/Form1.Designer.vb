<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents infobutton As fsButton.fsButton
    Friend WithEvents nahledButton As fsButton.fsButton
    Friend WithEvents ExportButton As fsButton.fsButton
    Friend WithEvents nahled As System.Windows.Forms.PictureBox
    Friend WithEvents FsButton1 As fsButton.fsButton
    Friend WithEvents FsButton2 As fsButton.fsButton
    Friend WithEvents FsButton5 As fsButton.fsButton
    Friend WithEvents FsButton6 As fsButton.fsButton
    Friend WithEvents filelist As FlatCombobox.FlatComboBox
    Friend WithEvents FsButton8 As fsButton.fsButton
    Friend WithEvents FsButton9 As fsButton.fsButton
    Friend WithEvents GlassButton1 As Glass.GlassButton
    Friend WithEvents GlassButton2 As Glass.GlassButton
    Friend WithEvents GlassButton3 As Glass.GlassButton
    Friend WithEvents GlassButton4 As Glass.GlassButton
    Friend WithEvents GlassButton5 As Glass.GlassButton
    Friend WithEvents obr_pro_tlacitka As System.Windows.Forms.ImageList
    Friend WithEvents FsButton3 As fsButton.fsButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GlassButton5 = New Glass.GlassButton
        Me.obr_pro_tlacitka = New System.Windows.Forms.ImageList(Me.components)
        Me.GlassButton4 = New Glass.GlassButton
        Me.GlassButton2 = New Glass.GlassButton
        Me.GlassButton1 = New Glass.GlassButton
        Me.filelist = New FlatCombobox.FlatComboBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.infobutton = New fsButton.fsButton
        Me.nahledButton = New fsButton.fsButton
        Me.ExportButton = New fsButton.fsButton
        Me.nahled = New System.Windows.Forms.PictureBox
        Me.FsButton1 = New fsButton.fsButton
        Me.FsButton2 = New fsButton.fsButton
        Me.FsButton6 = New fsButton.fsButton
        Me.FsButton8 = New fsButton.fsButton
        Me.FsButton9 = New fsButton.fsButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.FsButton5 = New fsButton.fsButton
        Me.GlassButton3 = New Glass.GlassButton
        Me.FsButton3 = New fsButton.fsButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nahled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = Nothing
        Me.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GlassButton5)
        Me.Panel1.Controls.Add(Me.GlassButton4)
        Me.Panel1.Controls.Add(Me.GlassButton2)
        Me.Panel1.Controls.Add(Me.GlassButton1)
        Me.Panel1.Controls.Add(Me.filelist)
        Me.Panel1.Font = Nothing
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'GlassButton5
        '
        Me.GlassButton5.AccessibleDescription = Nothing
        Me.GlassButton5.AccessibleName = Nothing
        resources.ApplyResources(Me.GlassButton5, "GlassButton5")
        Me.GlassButton5.BackColor = System.Drawing.Color.Silver
        Me.GlassButton5.BackgroundImage = Nothing
        Me.GlassButton5.Font = Nothing
        Me.GlassButton5.ForeColor = System.Drawing.Color.Black
        Me.GlassButton5.ImageList = Me.obr_pro_tlacitka
        Me.GlassButton5.Name = "GlassButton5"
        Me.GlassButton5.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.GlassButton5, resources.GetString("GlassButton5.ToolTip"))
        '
        'obr_pro_tlacitka
        '
        Me.obr_pro_tlacitka.ImageStream = CType(resources.GetObject("obr_pro_tlacitka.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.obr_pro_tlacitka.TransparentColor = System.Drawing.Color.Transparent
        Me.obr_pro_tlacitka.Images.SetKeyName(0, "up_folder_32_d.png")
        Me.obr_pro_tlacitka.Images.SetKeyName(1, "up_folder_32_h.png")
        Me.obr_pro_tlacitka.Images.SetKeyName(2, "undo_32_d.png")
        Me.obr_pro_tlacitka.Images.SetKeyName(3, "undo_32.png")
        Me.obr_pro_tlacitka.Images.SetKeyName(4, "Floppy Drive_32px_d.png")
        Me.obr_pro_tlacitka.Images.SetKeyName(5, "Floppy Drive_32px.png")
        Me.obr_pro_tlacitka.Images.SetKeyName(6, "plus_24px_d.png")
        Me.obr_pro_tlacitka.Images.SetKeyName(7, "plus_24px.png")
        '
        'GlassButton4
        '
        Me.GlassButton4.AccessibleDescription = Nothing
        Me.GlassButton4.AccessibleName = Nothing
        resources.ApplyResources(Me.GlassButton4, "GlassButton4")
        Me.GlassButton4.BackColor = System.Drawing.Color.Silver
        Me.GlassButton4.BackgroundImage = Nothing
        Me.GlassButton4.Font = Nothing
        Me.GlassButton4.GlowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GlassButton4.InnerBorderColor = System.Drawing.Color.White
        Me.GlassButton4.Name = "GlassButton4"
        Me.GlassButton4.OuterBorderColor = System.Drawing.Color.DarkGray
        Me.ToolTip1.SetToolTip(Me.GlassButton4, resources.GetString("GlassButton4.ToolTip"))
        '
        'GlassButton2
        '
        Me.GlassButton2.AccessibleDescription = Nothing
        Me.GlassButton2.AccessibleName = Nothing
        resources.ApplyResources(Me.GlassButton2, "GlassButton2")
        Me.GlassButton2.BackColor = System.Drawing.Color.Silver
        Me.GlassButton2.BackgroundImage = Nothing
        Me.GlassButton2.Font = Nothing
        Me.GlassButton2.ForeColor = System.Drawing.Color.Black
        Me.GlassButton2.GlowColor = System.Drawing.Color.OrangeRed
        Me.GlassButton2.ImageList = Me.obr_pro_tlacitka
        Me.GlassButton2.Name = "GlassButton2"
        Me.GlassButton2.ShineColor = System.Drawing.Color.Transparent
        Me.GlassButton2.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.GlassButton2, resources.GetString("GlassButton2.ToolTip"))
        '
        'GlassButton1
        '
        Me.GlassButton1.AccessibleDescription = Nothing
        Me.GlassButton1.AccessibleName = Nothing
        resources.ApplyResources(Me.GlassButton1, "GlassButton1")
        Me.GlassButton1.BackColor = System.Drawing.Color.Silver
        Me.GlassButton1.BackgroundImage = Nothing
        Me.GlassButton1.ForeColor = System.Drawing.Color.Black
        Me.GlassButton1.ImageList = Me.obr_pro_tlacitka
        Me.GlassButton1.Name = "GlassButton1"
        Me.ToolTip1.SetToolTip(Me.GlassButton1, resources.GetString("GlassButton1.ToolTip"))
        '
        'filelist
        '
        Me.filelist.AccessibleDescription = Nothing
        Me.filelist.AccessibleName = Nothing
        resources.ApplyResources(Me.filelist, "filelist")
        Me.filelist.BackgroundImage = Nothing
        Me.filelist.DisplayMember = "text"
        Me.filelist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.filelist.FlatComboStyle = FlatCombobox.FlatComboBox.styles.MazoniVolume
        Me.filelist.Font = Nothing
        Me.filelist.Name = "filelist"
        Me.ToolTip1.SetToolTip(Me.filelist, resources.GetString("filelist.ToolTip"))
        '
        'ComboBox1
        '
        Me.ComboBox1.AccessibleDescription = Nothing
        Me.ComboBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.BackgroundImage = Nothing
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = Nothing
        Me.ComboBox1.Name = "ComboBox1"
        Me.ToolTip1.SetToolTip(Me.ComboBox1, resources.GetString("ComboBox1.ToolTip"))
        '
        'TextBox2
        '
        Me.TextBox2.AccessibleDescription = Nothing
        Me.TextBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.BackColor = System.Drawing.Color.Linen
        Me.TextBox2.BackgroundImage = Nothing
        Me.TextBox2.Font = Nothing
        Me.TextBox2.Name = "TextBox2"
        Me.ToolTip1.SetToolTip(Me.TextBox2, resources.GetString("TextBox2.ToolTip"))
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'StatusBar1
        '
        Me.StatusBar1.AccessibleDescription = Nothing
        Me.StatusBar1.AccessibleName = Nothing
        resources.ApplyResources(Me.StatusBar1, "StatusBar1")
        Me.StatusBar1.BackgroundImage = Nothing
        Me.StatusBar1.Font = Nothing
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.SizingGrip = False
        Me.ToolTip1.SetToolTip(Me.StatusBar1, resources.GetString("StatusBar1.ToolTip"))
        '
        'StatusBarPanel1
        '
        resources.ApplyResources(Me.StatusBarPanel1, "StatusBarPanel1")
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Icon = Nothing
        '
        'ofd
        '
        resources.ApplyResources(Me.ofd, "ofd")
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'TextBox3
        '
        Me.TextBox3.AccessibleDescription = Nothing
        Me.TextBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBox3, "TextBox3")
        Me.TextBox3.BackgroundImage = Nothing
        Me.TextBox3.Font = Nothing
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.TextBox3, resources.GetString("TextBox3.ToolTip"))
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 600
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'infobutton
        '
        Me.infobutton.AccessibleDescription = Nothing
        Me.infobutton.AccessibleName = Nothing
        resources.ApplyResources(Me.infobutton, "infobutton")
        Me.infobutton.BackgroundImage = Nothing
        Me.infobutton.ButtonTheme = fsButton.fsButton.Themes.Themes
        Me.infobutton.Font = Nothing
        Me.infobutton.Name = "infobutton"
        Me.infobutton.ThemeColor = System.Drawing.Color.DarkOrange
        Me.ToolTip1.SetToolTip(Me.infobutton, resources.GetString("infobutton.ToolTip"))
        '
        'nahledButton
        '
        Me.nahledButton.AccessibleDescription = Nothing
        Me.nahledButton.AccessibleName = Nothing
        resources.ApplyResources(Me.nahledButton, "nahledButton")
        Me.nahledButton.BackgroundImage = Nothing
        Me.nahledButton.ButtonTheme = fsButton.fsButton.Themes.Themes
        Me.nahledButton.Font = Nothing
        Me.nahledButton.Name = "nahledButton"
        Me.nahledButton.ThemeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolTip1.SetToolTip(Me.nahledButton, resources.GetString("nahledButton.ToolTip"))
        '
        'ExportButton
        '
        Me.ExportButton.AccessibleDescription = Nothing
        Me.ExportButton.AccessibleName = Nothing
        resources.ApplyResources(Me.ExportButton, "ExportButton")
        Me.ExportButton.BackgroundImage = Nothing
        Me.ExportButton.ButtonTheme = fsButton.fsButton.Themes.Themes
        Me.ExportButton.Font = Nothing
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.ThemeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolTip1.SetToolTip(Me.ExportButton, resources.GetString("ExportButton.ToolTip"))
        '
        'nahled
        '
        Me.nahled.AccessibleDescription = Nothing
        Me.nahled.AccessibleName = Nothing
        resources.ApplyResources(Me.nahled, "nahled")
        Me.nahled.BackColor = System.Drawing.Color.White
        Me.nahled.BackgroundImage = Nothing
        Me.nahled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nahled.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nahled.Font = Nothing
        Me.nahled.ImageLocation = Nothing
        Me.nahled.Name = "nahled"
        Me.nahled.TabStop = False
        Me.ToolTip1.SetToolTip(Me.nahled, resources.GetString("nahled.ToolTip"))
        '
        'FsButton1
        '
        Me.FsButton1.AccessibleDescription = Nothing
        Me.FsButton1.AccessibleName = Nothing
        resources.ApplyResources(Me.FsButton1, "FsButton1")
        Me.FsButton1.BackgroundImage = Nothing
        Me.FsButton1.ButtonTheme = fsButton.fsButton.Themes.Themes
        Me.FsButton1.Font = Nothing
        Me.FsButton1.Name = "FsButton1"
        Me.FsButton1.ThemeColor = System.Drawing.Color.Khaki
        Me.ToolTip1.SetToolTip(Me.FsButton1, resources.GetString("FsButton1.ToolTip"))
        '
        'FsButton2
        '
        Me.FsButton2.AccessibleDescription = Nothing
        Me.FsButton2.AccessibleName = Nothing
        resources.ApplyResources(Me.FsButton2, "FsButton2")
        Me.FsButton2.BackgroundImage = Nothing
        Me.FsButton2.ButtonTheme = fsButton.fsButton.Themes.Themes
        Me.FsButton2.Font = Nothing
        Me.FsButton2.Name = "FsButton2"
        Me.FsButton2.ThemeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolTip1.SetToolTip(Me.FsButton2, resources.GetString("FsButton2.ToolTip"))
        '
        'FsButton6
        '
        Me.FsButton6.AccessibleDescription = Nothing
        Me.FsButton6.AccessibleName = Nothing
        resources.ApplyResources(Me.FsButton6, "FsButton6")
        Me.FsButton6.BackgroundImage = Nothing
        Me.FsButton6.ButtonTheme = fsButton.fsButton.Themes.Themes
        Me.FsButton6.Font = Nothing
        Me.FsButton6.Name = "FsButton6"
        Me.FsButton6.ThemeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolTip1.SetToolTip(Me.FsButton6, resources.GetString("FsButton6.ToolTip"))
        '
        'FsButton8
        '
        Me.FsButton8.AccessibleDescription = Nothing
        Me.FsButton8.AccessibleName = Nothing
        resources.ApplyResources(Me.FsButton8, "FsButton8")
        Me.FsButton8.BackgroundImage = Nothing
        Me.FsButton8.ButtonTheme = fsButton.fsButton.Themes.Themes
        Me.FsButton8.Font = Nothing
        Me.FsButton8.Name = "FsButton8"
        Me.FsButton8.ThemeColor = System.Drawing.Color.LightSeaGreen
        Me.ToolTip1.SetToolTip(Me.FsButton8, resources.GetString("FsButton8.ToolTip"))
        '
        'FsButton9
        '
        Me.FsButton9.AccessibleDescription = Nothing
        Me.FsButton9.AccessibleName = Nothing
        resources.ApplyResources(Me.FsButton9, "FsButton9")
        Me.FsButton9.BackgroundImage = Nothing
        Me.FsButton9.ButtonTheme = fsButton.fsButton.Themes.Night
        Me.FsButton9.Font = Nothing
        Me.FsButton9.ForeColor = System.Drawing.Color.White
        Me.FsButton9.Name = "FsButton9"
        Me.FsButton9.ThemeColor = System.Drawing.Color.IndianRed
        Me.ToolTip1.SetToolTip(Me.FsButton9, resources.GetString("FsButton9.ToolTip"))
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'FsButton5
        '
        Me.FsButton5.AccessibleDescription = Nothing
        Me.FsButton5.AccessibleName = Nothing
        resources.ApplyResources(Me.FsButton5, "FsButton5")
        Me.FsButton5.BackColor = System.Drawing.Color.Transparent
        Me.FsButton5.BackgroundImage = Nothing
        Me.FsButton5.ButtonTheme = fsButton.fsButton.Themes.Quicklook_gradient
        Me.FsButton5.Font = Nothing
        Me.FsButton5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FsButton5.Name = "FsButton5"
        Me.FsButton5.ShowTextEffects = False
        Me.FsButton5.ThemeColor = System.Drawing.Color.WhiteSmoke
        Me.ToolTip1.SetToolTip(Me.FsButton5, resources.GetString("FsButton5.ToolTip"))
        '
        'GlassButton3
        '
        Me.GlassButton3.AccessibleDescription = Nothing
        Me.GlassButton3.AccessibleName = Nothing
        resources.ApplyResources(Me.GlassButton3, "GlassButton3")
        Me.GlassButton3.BackColor = System.Drawing.Color.Silver
        Me.GlassButton3.BackgroundImage = Nothing
        Me.GlassButton3.Font = Nothing
        Me.GlassButton3.ForeColor = System.Drawing.Color.Black
        Me.GlassButton3.Name = "GlassButton3"
        Me.GlassButton3.Tag = "6"
        Me.ToolTip1.SetToolTip(Me.GlassButton3, resources.GetString("GlassButton3.ToolTip"))
        '
        'FsButton3
        '
        Me.FsButton3.AccessibleDescription = Nothing
        Me.FsButton3.AccessibleName = Nothing
        resources.ApplyResources(Me.FsButton3, "FsButton3")
        Me.FsButton3.BackgroundImage = Nothing
        Me.FsButton3.ButtonTheme = fsButton.fsButton.Themes.Themes
        Me.FsButton3.Font = Nothing
        Me.FsButton3.Name = "FsButton3"
        Me.FsButton3.ThemeColor = System.Drawing.Color.Khaki
        Me.ToolTip1.SetToolTip(Me.FsButton3, resources.GetString("FsButton3.ToolTip"))
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'TextBox4
        '
        Me.TextBox4.AccessibleDescription = Nothing
        Me.TextBox4.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBox4, "TextBox4")
        Me.TextBox4.BackgroundImage = Nothing
        Me.TextBox4.Font = Nothing
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.TextBox4, resources.GetString("TextBox4.ToolTip"))
        '
        'Form1
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.FsButton3)
        Me.Controls.Add(Me.GlassButton3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.FsButton9)
        Me.Controls.Add(Me.FsButton8)
        Me.Controls.Add(Me.FsButton6)
        Me.Controls.Add(Me.FsButton5)
        Me.Controls.Add(Me.FsButton2)
        Me.Controls.Add(Me.FsButton1)
        Me.Controls.Add(Me.nahled)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.nahledButton)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.infobutton)
        Me.Controls.Add(Me.ComboBox1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Panel1.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nahled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
