Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.letters = New System.Windows.Forms.Panel
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.letterCrsp = New System.Windows.Forms.Panel
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TextConversionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextMsgDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RichTextControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CustomLetterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AppStartUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ControlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.YawYauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.YaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.YoyudjToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ngMenuItems = New System.Windows.Forms.ToolStripMenuItem
        Me.MiyekiznakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MessagesMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.HtmLongPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LinkDüzeltmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WebPageSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.WebSitesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WebSiteToolStripComboBox = New System.Windows.Forms.ToolStripComboBox
        Me.WikiPediaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AsAlanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KamaturToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HtmDocLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.İmageAddressAddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LinkAddressAddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HtmLinkAddBulmaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TextasciiWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WebBrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RusRusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KrçKrçToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DirFileOperationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FiledivisionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FilesRegulationsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RenameFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LinkRegulationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DosyadanAlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HtmConvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TablePageLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TableColumsToolStripComboBox = New System.Windows.Forms.ToolStripComboBox
        Me.TitleLinksMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PtitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TotopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.titlePlaceFinderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TitleDeselectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.TitleLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.FilesRegulationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button10 = New System.Windows.Forms.Button
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.Button8 = New System.Windows.Forms.Button
        Me.saveButton = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.homeButton = New System.Windows.Forms.Button
        Me.convertButton = New System.Windows.Forms.Button
        Me.outButton = New System.Windows.Forms.Button
        Me.RegistryResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.letters.SuspendLayout()
        Me.letterCrsp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 22)
        Me.TextBox1.MaxLength = 36000
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(352, 169)
        Me.TextBox1.TabIndex = 0
        '
        'TextBox2
        '
        Me.TextBox2.AccessibleDescription = ""
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(12, 194)
        Me.TextBox2.MaxLength = 36000
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(352, 169)
        Me.TextBox2.TabIndex = 1
        '
        'letters
        '
        Me.letters.AccessibleDescription = ""
        Me.letters.AccessibleName = ""
        Me.letters.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.letters.Controls.Add(Me.RadioButton2)
        Me.letters.Controls.Add(Me.RadioButton1)
        Me.letters.Location = New System.Drawing.Point(370, 22)
        Me.letters.Name = "letters"
        Me.letters.Size = New System.Drawing.Size(98, 65)
        Me.letters.TabIndex = 2
        Me.letters.Tag = ""
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(3, 43)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(67, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Rus Harf"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(3, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Türk Harf"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'letterCrsp
        '
        Me.letterCrsp.Controls.Add(Me.RadioButton4)
        Me.letterCrsp.Controls.Add(Me.RadioButton3)
        Me.letterCrsp.Location = New System.Drawing.Point(370, 93)
        Me.letterCrsp.Name = "letterCrsp"
        Me.letterCrsp.Size = New System.Drawing.Size(98, 63)
        Me.letterCrsp.TabIndex = 3
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(4, 38)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.Text = "custom"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(4, 15)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "default"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButton6)
        Me.Panel1.Controls.Add(Me.RadioButton5)
        Me.Panel1.Location = New System.Drawing.Point(369, 162)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(99, 61)
        Me.Panel1.TabIndex = 4
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Location = New System.Drawing.Point(4, 37)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(47, 17)
        Me.RadioButton6.TabIndex = 1
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "local"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(5, 14)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.Text = "foreign"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(369, 229)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(45, 17)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.Text = "html"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(466, 229)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(93, 17)
        Me.CheckBox2.TabIndex = 6
        Me.CheckBox2.Text = "just (no conv.)"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Location = New System.Drawing.Point(369, 252)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 86)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Altogether Conversion"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(472, 309)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 43)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Custom Design"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.Location = New System.Drawing.Point(472, 252)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Reset"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(366, 350)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 11
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(472, 282)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "Off"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Enabled = False
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 194)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(335, 23)
        Me.ProgressBar1.TabIndex = 13
        Me.ProgressBar1.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesToolStripMenuItem, Me.HelpToolStripMenuItem, Me.ControlsToolStripMenuItem, Me.WebBrowserToolStripMenuItem, Me.DirFileOperationsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(564, 24)
        Me.MenuStrip1.TabIndex = 14
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FilesToolStripMenuItem
        '
        Me.FilesToolStripMenuItem.Name = "FilesToolStripMenuItem"
        Me.FilesToolStripMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.FilesToolStripMenuItem.Text = "Files"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.TextConversionToolStripMenuItem, Me.TextMsgDesignToolStripMenuItem, Me.RichTextControlToolStripMenuItem, Me.CustomLetterToolStripMenuItem, Me.ActionsToolStripMenuItem, Me.AppStartUpToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItem1.Text = "htm conversion"
        '
        'TextConversionToolStripMenuItem
        '
        Me.TextConversionToolStripMenuItem.Name = "TextConversionToolStripMenuItem"
        Me.TextConversionToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.TextConversionToolStripMenuItem.Text = "text conversion / control"
        '
        'TextMsgDesignToolStripMenuItem
        '
        Me.TextMsgDesignToolStripMenuItem.Name = "TextMsgDesignToolStripMenuItem"
        Me.TextMsgDesignToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.TextMsgDesignToolStripMenuItem.Text = "text msg design"
        '
        'RichTextControlToolStripMenuItem
        '
        Me.RichTextControlToolStripMenuItem.Name = "RichTextControlToolStripMenuItem"
        Me.RichTextControlToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.RichTextControlToolStripMenuItem.Text = "rich text control"
        '
        'CustomLetterToolStripMenuItem
        '
        Me.CustomLetterToolStripMenuItem.Name = "CustomLetterToolStripMenuItem"
        Me.CustomLetterToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.CustomLetterToolStripMenuItem.Text = "custom letter"
        '
        'ActionsToolStripMenuItem
        '
        Me.ActionsToolStripMenuItem.Name = "ActionsToolStripMenuItem"
        Me.ActionsToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ActionsToolStripMenuItem.Text = "actions"
        '
        'AppStartUpToolStripMenuItem
        '
        Me.AppStartUpToolStripMenuItem.Name = "AppStartUpToolStripMenuItem"
        Me.AppStartUpToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.AppStartUpToolStripMenuItem.Text = "AppStartUp"
        '
        'ControlsToolStripMenuItem
        '
        Me.ControlsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YawYauToolStripMenuItem, Me.YaToolStripMenuItem, Me.YoyudjToolStripMenuItem, Me.ngMenuItems, Me.MiyekiznakToolStripMenuItem, Me.MessagesMenu, Me.ToolStripSeparator3, Me.HtmLongPageToolStripMenuItem, Me.LinkDüzeltmeToolStripMenuItem, Me.WebPageSaveToolStripMenuItem, Me.ToolStripSeparator6, Me.WebSitesToolStripMenuItem, Me.HtmDocLinksToolStripMenuItem, Me.HtmLinkAddBulmaToolStripMenuItem, Me.ToolStripSeparator1, Me.TextasciiWToolStripMenuItem})
        Me.ControlsToolStripMenuItem.Name = "ControlsToolStripMenuItem"
        Me.ControlsToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.ControlsToolStripMenuItem.Text = "Controls"
        '
        'YawYauToolStripMenuItem
        '
        Me.YawYauToolStripMenuItem.Checked = True
        Me.YawYauToolStripMenuItem.CheckOnClick = True
        Me.YawYauToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.YawYauToolStripMenuItem.Name = "YawYauToolStripMenuItem"
        Me.YawYauToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.YawYauToolStripMenuItem.Text = "yaw -> яу"
        Me.YawYauToolStripMenuItem.ToolTipText = "Yaw->Яу       YAW->ЯУ         yaw->яу" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Яу   ->Yaw    ЯУ    " & _
            "->YAW     яу   ->yaw" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'YaToolStripMenuItem
        '
        Me.YaToolStripMenuItem.Checked = True
        Me.YaToolStripMenuItem.CheckOnClick = True
        Me.YaToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.YaToolStripMenuItem.Name = "YaToolStripMenuItem"
        Me.YaToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.YaToolStripMenuItem.Text = "ya->я"
        '
        'YoyudjToolStripMenuItem
        '
        Me.YoyudjToolStripMenuItem.Checked = True
        Me.YoyudjToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.YoyudjToolStripMenuItem.Name = "YoyudjToolStripMenuItem"
        Me.YoyudjToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.YoyudjToolStripMenuItem.Text = "yo-> ё"
        Me.YoyudjToolStripMenuItem.ToolTipText = "Yo,Ё     YO,Ё     yo,ё  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Yu,Ю   YU,Ю   yu,ю " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ye,Е     YE,Е      ye,е" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Дж,C   ДЖ,C    д" & _
            "ж,c""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "йо <-> ё" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "йу <-> ю" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "йe <-> е" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dj <-> c" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ngMenuItems
        '
        Me.ngMenuItems.Checked = True
        Me.ngMenuItems.CheckOnClick = True
        Me.ngMenuItems.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ngMenuItems.Name = "ngMenuItems"
        Me.ngMenuItems.Size = New System.Drawing.Size(178, 22)
        Me.ngMenuItems.Text = "ng-> ñ"
        Me.ngMenuItems.ToolTipText = "Нг,Ñ   НГ,Ñ   нг,ñ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ng <-> ñ," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ng <-> Ñ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "NG <-> Ñ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'MiyekiznakToolStripMenuItem
        '
        Me.MiyekiznakToolStripMenuItem.CheckOnClick = True
        Me.MiyekiznakToolStripMenuItem.Name = "MiyekiznakToolStripMenuItem"
        Me.MiyekiznakToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.MiyekiznakToolStripMenuItem.Text = "miyekiznak"
        Me.MiyekiznakToolStripMenuItem.ToolTipText = "ь -> """"" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ъ -> """"" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'MessagesMenu
        '
        Me.MessagesMenu.Name = "MessagesMenu"
        Me.MessagesMenu.Size = New System.Drawing.Size(178, 22)
        Me.MessagesMenu.Text = "messages"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(175, 6)
        '
        'HtmLongPageToolStripMenuItem
        '
        Me.HtmLongPageToolStripMenuItem.AutoSize = False
        Me.HtmLongPageToolStripMenuItem.Checked = True
        Me.HtmLongPageToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HtmLongPageToolStripMenuItem.Name = "HtmLongPageToolStripMenuItem"
        Me.HtmLongPageToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.HtmLongPageToolStripMenuItem.Text = "long htm page "
        '
        'LinkDüzeltmeToolStripMenuItem
        '
        Me.LinkDüzeltmeToolStripMenuItem.Name = "LinkDüzeltmeToolStripMenuItem"
        Me.LinkDüzeltmeToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.LinkDüzeltmeToolStripMenuItem.Text = "link düzeltme"
        Me.LinkDüzeltmeToolStripMenuItem.ToolTipText = "REGULATION JUST FOR ONE FILE ONLY!"
        '
        'WebPageSaveToolStripMenuItem
        '
        Me.WebPageSaveToolStripMenuItem.CheckOnClick = True
        Me.WebPageSaveToolStripMenuItem.Name = "WebPageSaveToolStripMenuItem"
        Me.WebPageSaveToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.WebPageSaveToolStripMenuItem.Text = "Web Page Save"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(175, 6)
        '
        'WebSitesToolStripMenuItem
        '
        Me.WebSitesToolStripMenuItem.AutoToolTip = True
        Me.WebSitesToolStripMenuItem.Checked = True
        Me.WebSitesToolStripMenuItem.CheckOnClick = True
        Me.WebSitesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.WebSitesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WebSiteToolStripComboBox, Me.WikiPediaToolStripMenuItem, Me.AsAlanToolStripMenuItem, Me.KamaturToolStripMenuItem})
        Me.WebSitesToolStripMenuItem.Name = "WebSitesToolStripMenuItem"
        Me.WebSitesToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.WebSitesToolStripMenuItem.Text = "Web Sites"
        '
        'WebSiteToolStripComboBox
        '
        Me.WebSiteToolStripComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.WebSiteToolStripComboBox.Items.AddRange(New Object() {"As-Alan", "Wikipedia", "Kamatur"})
        Me.WebSiteToolStripComboBox.Name = "WebSiteToolStripComboBox"
        Me.WebSiteToolStripComboBox.Size = New System.Drawing.Size(121, 23)
        Me.WebSiteToolStripComboBox.Text = "As- Alan"
        '
        'WikiPediaToolStripMenuItem
        '
        Me.WikiPediaToolStripMenuItem.Name = "WikiPediaToolStripMenuItem"
        Me.WikiPediaToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.WikiPediaToolStripMenuItem.Text = "Wikipedia"
        Me.WikiPediaToolStripMenuItem.Visible = False
        '
        'AsAlanToolStripMenuItem
        '
        Me.AsAlanToolStripMenuItem.Name = "AsAlanToolStripMenuItem"
        Me.AsAlanToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.AsAlanToolStripMenuItem.Text = "As-Alan"
        Me.AsAlanToolStripMenuItem.Visible = False
        '
        'KamaturToolStripMenuItem
        '
        Me.KamaturToolStripMenuItem.Name = "KamaturToolStripMenuItem"
        Me.KamaturToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.KamaturToolStripMenuItem.Text = "Kamatur"
        Me.KamaturToolStripMenuItem.Visible = False
        '
        'HtmDocLinksToolStripMenuItem
        '
        Me.HtmDocLinksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.İmageAddressAddToolStripMenuItem, Me.LinkAddressAddToolStripMenuItem})
        Me.HtmDocLinksToolStripMenuItem.Name = "HtmDocLinksToolStripMenuItem"
        Me.HtmDocLinksToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.HtmDocLinksToolStripMenuItem.Text = "htm doc links"
        '
        'İmageAddressAddToolStripMenuItem
        '
        Me.İmageAddressAddToolStripMenuItem.Name = "İmageAddressAddToolStripMenuItem"
        Me.İmageAddressAddToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.İmageAddressAddToolStripMenuItem.Text = "image address add"
        '
        'LinkAddressAddToolStripMenuItem
        '
        Me.LinkAddressAddToolStripMenuItem.Name = "LinkAddressAddToolStripMenuItem"
        Me.LinkAddressAddToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.LinkAddressAddToolStripMenuItem.Text = "link address add"
        '
        'HtmLinkAddBulmaToolStripMenuItem
        '
        Me.HtmLinkAddBulmaToolStripMenuItem.Name = "HtmLinkAddBulmaToolStripMenuItem"
        Me.HtmLinkAddBulmaToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.HtmLinkAddBulmaToolStripMenuItem.Text = "htm link add bulma"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(175, 6)
        '
        'TextasciiWToolStripMenuItem
        '
        Me.TextasciiWToolStripMenuItem.Name = "TextasciiWToolStripMenuItem"
        Me.TextasciiWToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.TextasciiWToolStripMenuItem.Text = "text_asciiW"
        '
        'WebBrowserToolStripMenuItem
        '
        Me.WebBrowserToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RusRusToolStripMenuItem, Me.KrçKrçToolStripMenuItem})
        Me.WebBrowserToolStripMenuItem.Name = "WebBrowserToolStripMenuItem"
        Me.WebBrowserToolStripMenuItem.Size = New System.Drawing.Size(88, 20)
        Me.WebBrowserToolStripMenuItem.Text = "Web Browser"
        '
        'RusRusToolStripMenuItem
        '
        Me.RusRusToolStripMenuItem.CheckOnClick = True
        Me.RusRusToolStripMenuItem.Name = "RusRusToolStripMenuItem"
        Me.RusRusToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.RusRusToolStripMenuItem.Text = "<Rus></Rus>"
        Me.RusRusToolStripMenuItem.ToolTipText = "WHILE FILE REGULATIONS!"
        '
        'KrçKrçToolStripMenuItem
        '
        Me.KrçKrçToolStripMenuItem.CheckOnClick = True
        Me.KrçKrçToolStripMenuItem.Name = "KrçKrçToolStripMenuItem"
        Me.KrçKrçToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.KrçKrçToolStripMenuItem.Text = "<Krç></Krç>"
        Me.KrçKrçToolStripMenuItem.ToolTipText = "WHILE FILE REGULATIONS!"
        '
        'DirFileOperationsToolStripMenuItem
        '
        Me.DirFileOperationsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FiledivisionToolStripMenuItem, Me.FilesRegulationsMenuItem})
        Me.DirFileOperationsToolStripMenuItem.Name = "DirFileOperationsToolStripMenuItem"
        Me.DirFileOperationsToolStripMenuItem.Size = New System.Drawing.Size(111, 20)
        Me.DirFileOperationsToolStripMenuItem.Text = "DirFile operations"
        '
        'FiledivisionToolStripMenuItem
        '
        Me.FiledivisionToolStripMenuItem.Name = "FiledivisionToolStripMenuItem"
        Me.FiledivisionToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.FiledivisionToolStripMenuItem.Text = "file_division"
        '
        'FilesRegulationsMenuItem
        '
        Me.FilesRegulationsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenameFilesToolStripMenuItem, Me.LinkRegulationsToolStripMenuItem, Me.HtmConvertToolStripMenuItem, Me.TablePageLinksToolStripMenuItem, Me.TitleLinksMenuItem, Me.ToolStripSeparator5, Me.FilesRegulationsToolStripMenuItem})
        Me.FilesRegulationsMenuItem.Name = "FilesRegulationsMenuItem"
        Me.FilesRegulationsMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.FilesRegulationsMenuItem.Text = "filesRegulations"
        '
        'RenameFilesToolStripMenuItem
        '
        Me.RenameFilesToolStripMenuItem.Name = "RenameFilesToolStripMenuItem"
        Me.RenameFilesToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.RenameFilesToolStripMenuItem.Text = "renameFiles"
        '
        'LinkRegulationsToolStripMenuItem
        '
        Me.LinkRegulationsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistryResetToolStripMenuItem, Me.DosyadanAlToolStripMenuItem})
        Me.LinkRegulationsToolStripMenuItem.Name = "LinkRegulationsToolStripMenuItem"
        Me.LinkRegulationsToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.LinkRegulationsToolStripMenuItem.Text = "linkRegulations"
        '
        'DosyadanAlToolStripMenuItem
        '
        Me.DosyadanAlToolStripMenuItem.Enabled = False
        Me.DosyadanAlToolStripMenuItem.Name = "DosyadanAlToolStripMenuItem"
        Me.DosyadanAlToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DosyadanAlToolStripMenuItem.Text = "dosyadanAl"
        '
        'HtmConvertToolStripMenuItem
        '
        Me.HtmConvertToolStripMenuItem.Name = "HtmConvertToolStripMenuItem"
        Me.HtmConvertToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.HtmConvertToolStripMenuItem.Text = "CharConvert"
        '
        'TablePageLinksToolStripMenuItem
        '
        Me.TablePageLinksToolStripMenuItem.Checked = True
        Me.TablePageLinksToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TablePageLinksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TableColumsToolStripComboBox})
        Me.TablePageLinksToolStripMenuItem.Name = "TablePageLinksToolStripMenuItem"
        Me.TablePageLinksToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.TablePageLinksToolStripMenuItem.Text = "table-page_links add "
        '
        'TableColumsToolStripComboBox
        '
        Me.TableColumsToolStripComboBox.Items.AddRange(New Object() {"2 Column (Titles and Body)", "1 Column (Body)"})
        Me.TableColumsToolStripComboBox.Name = "TableColumsToolStripComboBox"
        Me.TableColumsToolStripComboBox.Size = New System.Drawing.Size(121, 23)
        Me.TableColumsToolStripComboBox.Text = "1 Column (Body)"
        '
        'TitleLinksMenuItem
        '
        Me.TitleLinksMenuItem.Checked = True
        Me.TitleLinksMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TitleLinksMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PtitleToolStripMenuItem, Me.TotopToolStripMenuItem, Me.ToolStripSeparator2, Me.titlePlaceFinderToolStripMenuItem, Me.TitleDeselectToolStripMenuItem, Me.ToolStripSeparator4, Me.TitleLinksToolStripMenuItem})
        Me.TitleLinksMenuItem.Name = "TitleLinksMenuItem"
        Me.TitleLinksMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.TitleLinksMenuItem.Text = "Title Links"
        '
        'PtitleToolStripMenuItem
        '
        Me.PtitleToolStripMenuItem.Checked = True
        Me.PtitleToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PtitleToolStripMenuItem.Name = "PtitleToolStripMenuItem"
        Me.PtitleToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.PtitleToolStripMenuItem.Text = "<p_title"
        '
        'TotopToolStripMenuItem
        '
        Me.TotopToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TotopToolStripMenuItem.Name = "TotopToolStripMenuItem"
        Me.TotopToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.TotopToolStripMenuItem.Text = "to_top"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(160, 6)
        '
        'titlePlaceFinderToolStripMenuItem
        '
        Me.titlePlaceFinderToolStripMenuItem.Name = "titlePlaceFinderToolStripMenuItem"
        Me.titlePlaceFinderToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.titlePlaceFinderToolStripMenuItem.Text = "title_place_finder"
        '
        'TitleDeselectToolStripMenuItem
        '
        Me.TitleDeselectToolStripMenuItem.CheckOnClick = True
        Me.TitleDeselectToolStripMenuItem.Name = "TitleDeselectToolStripMenuItem"
        Me.TitleDeselectToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.TitleDeselectToolStripMenuItem.Text = "Title Deselect"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(160, 6)
        '
        'TitleLinksToolStripMenuItem
        '
        Me.TitleLinksToolStripMenuItem.Name = "TitleLinksToolStripMenuItem"
        Me.TitleLinksToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.TitleLinksToolStripMenuItem.Text = "title_links DO"
        Me.TitleLinksToolStripMenuItem.ToolTipText = "TITLE LINKS WITHIN " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A FILE JUST FOR ONE " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FILE ONLY !"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(186, 6)
        '
        'FilesRegulationsToolStripMenuItem
        '
        Me.FilesRegulationsToolStripMenuItem.Name = "FilesRegulationsToolStripMenuItem"
        Me.FilesRegulationsToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.FilesRegulationsToolStripMenuItem.Text = "Files Regulations RUN"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(410, 229)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(48, 17)
        Me.CheckBox3.TabIndex = 15
        Me.CheckBox3.Text = "Stop"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.HideSelection = False
        Me.RichTextBox1.Location = New System.Drawing.Point(12, 194)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(100, 96)
        Me.RichTextBox1.TabIndex = 16
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(410, 266)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 39)
        Me.Button5.TabIndex = 17
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(334, 66)
        Me.Label2.TabIndex = 18
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(7, 70)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(330, 48)
        Me.TextBox3.TabIndex = 19
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button10)
        Me.Panel2.Controls.Add(Me.TextBox4)
        Me.Panel2.Controls.Add(Me.Button7)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Controls.Add(Me.TextBox3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(12, 22)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(337, 232)
        Me.Panel2.TabIndex = 20
        Me.Panel2.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(283, 192)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(51, 27)
        Me.Button10.TabIndex = 23
        Me.Button10.Text = "doldur"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(7, 123)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox4.Size = New System.Drawing.Size(330, 43)
        Me.TextBox4.TabIndex = 22
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(162, 171)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(104, 48)
        Me.Button7.TabIndex = 21
        Me.Button7.Text = "Cancel"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(52, 172)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(104, 48)
        Me.Button6.TabIndex = 20
        Me.Button6.Text = "OK"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(215, 260)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(100, 96)
        Me.RichTextBox2.TabIndex = 21
        Me.RichTextBox2.Text = ""
        Me.RichTextBox2.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.WebBrowser1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button8, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.saveButton, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button9, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.homeButton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.convertButton, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.outButton, 5, 0)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(388, 22)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(184, 217)
        Me.TableLayoutPanel1.TabIndex = 22
        Me.TableLayoutPanel1.Tag = ""
        Me.TableLayoutPanel1.Visible = False
        '
        'TextBox5
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextBox5, 6)
        Me.TextBox5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox5.Location = New System.Drawing.Point(3, 28)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(178, 20)
        Me.TextBox5.TabIndex = 19
        '
        'WebBrowser1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.WebBrowser1, 6)
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 53)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(178, 161)
        Me.WebBrowser1.TabIndex = 9
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button8.Location = New System.Drawing.Point(3, 3)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(16, 19)
        Me.Button8.TabIndex = 12
        Me.Button8.Text = "<"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'saveButton
        '
        Me.saveButton.AllowDrop = True
        Me.saveButton.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.saveButton.BackgroundImage = CType(resources.GetObject("saveButton.BackgroundImage"), System.Drawing.Image)
        Me.saveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.saveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.saveButton.Location = New System.Drawing.Point(69, 3)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(16, 19)
        Me.saveButton.TabIndex = 16
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(47, 3)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(14, 19)
        Me.Button9.TabIndex = 13
        Me.Button9.Text = ">"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'homeButton
        '
        Me.homeButton.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.homeButton.BackgroundImage = CType(resources.GetObject("homeButton.BackgroundImage"), System.Drawing.Image)
        Me.homeButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.homeButton.Location = New System.Drawing.Point(25, 3)
        Me.homeButton.Name = "homeButton"
        Me.homeButton.Size = New System.Drawing.Size(16, 19)
        Me.homeButton.TabIndex = 15
        Me.homeButton.UseVisualStyleBackColor = True
        '
        'convertButton
        '
        Me.convertButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.convertButton.AutoEllipsis = True
        Me.convertButton.BackColor = System.Drawing.SystemColors.ControlLight
        Me.convertButton.Font = New System.Drawing.Font("Microsoft Uighur", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.convertButton.ForeColor = System.Drawing.Color.Red
        Me.convertButton.Location = New System.Drawing.Point(91, 3)
        Me.convertButton.Name = "convertButton"
        Me.convertButton.Size = New System.Drawing.Size(59, 19)
        Me.convertButton.TabIndex = 18
        Me.convertButton.Text = "CONVERT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CONVERTING THE WEB SITE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.convertButton.UseVisualStyleBackColor = False
        '
        'outButton
        '
        Me.outButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.outButton.AutoEllipsis = True
        Me.outButton.BackColor = System.Drawing.SystemColors.Control
        Me.outButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.outButton.Image = CType(resources.GetObject("outButton.Image"), System.Drawing.Image)
        Me.outButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.outButton.Location = New System.Drawing.Point(156, 3)
        Me.outButton.Name = "outButton"
        Me.outButton.Size = New System.Drawing.Size(25, 19)
        Me.outButton.TabIndex = 17
        Me.outButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.outButton.UseVisualStyleBackColor = False
        '
        'RegistryResetToolStripMenuItem
        '
        Me.RegistryResetToolStripMenuItem.CheckOnClick = True
        Me.RegistryResetToolStripMenuItem.Name = "RegistryResetToolStripMenuItem"
        Me.RegistryResetToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.RegistryResetToolStripMenuItem.Text = "registry reset"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 377)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.letterCrsp)
        Me.Controls.Add(Me.letters)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TextBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.letters.ResumeLayout(False)
        Me.letters.PerformLayout()
        Me.letterCrsp.ResumeLayout(False)
        Me.letterCrsp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
