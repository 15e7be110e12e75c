<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sysProtocol_Settings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PanelLEFT = New System.Windows.Forms.Panel()
        Me.LinkLabel17 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel15 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel14 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.panel_About = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.panel_Language = New System.Windows.Forms.Panel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LanguageBox = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.panel_Activation = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.panel_ActivationAbout = New System.Windows.Forms.Panel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.panel_Updates = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.updatesCaptionLabel = New System.Windows.Forms.Label()
        Me.LinkLabel16 = New System.Windows.Forms.LinkLabel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.UpdatesCheckStarter = New System.Windows.Forms.Timer(Me.components)
        Me.panel_HelpUs = New System.Windows.Forms.Panel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.panel_Staff = New System.Windows.Forms.Panel()
        Me.Panel4Names = New System.Windows.Forms.Panel()
        Me.PanelNames = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PanelLEFT.SuspendLayout()
        Me.panel_About.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_Language.SuspendLayout()
        Me.panel_Activation.SuspendLayout()
        Me.panel_ActivationAbout.SuspendLayout()
        Me.panel_Updates.SuspendLayout()
        Me.panel_HelpUs.SuspendLayout()
        Me.panel_Staff.SuspendLayout()
        Me.Panel4Names.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelLEFT
        '
        Me.PanelLEFT.BackColor = System.Drawing.Color.DarkSlateGray
        Me.PanelLEFT.Controls.Add(Me.LinkLabel17)
        Me.PanelLEFT.Controls.Add(Me.LinkLabel15)
        Me.PanelLEFT.Controls.Add(Me.LinkLabel14)
        Me.PanelLEFT.Controls.Add(Me.LinkLabel2)
        Me.PanelLEFT.Controls.Add(Me.LinkLabel1)
        Me.PanelLEFT.Location = New System.Drawing.Point(0, 0)
        Me.PanelLEFT.Name = "PanelLEFT"
        Me.PanelLEFT.Size = New System.Drawing.Size(159, 422)
        Me.PanelLEFT.TabIndex = 0
        '
        'LinkLabel17
        '
        Me.LinkLabel17.AutoSize = True
        Me.LinkLabel17.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel17.LinkColor = System.Drawing.Color.White
        Me.LinkLabel17.Location = New System.Drawing.Point(15, 387)
        Me.LinkLabel17.Name = "LinkLabel17"
        Me.LinkLabel17.Size = New System.Drawing.Size(90, 16)
        Me.LinkLabel17.TabIndex = 4
        Me.LinkLabel17.TabStop = True
        Me.LinkLabel17.Text = "appreciation,,,"
        Me.LinkLabel17.Visible = False
        '
        'LinkLabel15
        '
        Me.LinkLabel15.AutoSize = True
        Me.LinkLabel15.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel15.LinkColor = System.Drawing.Color.White
        Me.LinkLabel15.Location = New System.Drawing.Point(15, 95)
        Me.LinkLabel15.Name = "LinkLabel15"
        Me.LinkLabel15.Size = New System.Drawing.Size(65, 16)
        Me.LinkLabel15.TabIndex = 3
        Me.LinkLabel15.TabStop = True
        Me.LinkLabel15.Text = "updates..."
        '
        'LinkLabel14
        '
        Me.LinkLabel14.AutoSize = True
        Me.LinkLabel14.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel14.LinkColor = System.Drawing.Color.White
        Me.LinkLabel14.Location = New System.Drawing.Point(15, 70)
        Me.LinkLabel14.Name = "LinkLabel14"
        Me.LinkLabel14.Size = New System.Drawing.Size(75, 16)
        Me.LinkLabel14.TabIndex = 2
        Me.LinkLabel14.TabStop = True
        Me.LinkLabel14.Text = "Activation..."
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.White
        Me.LinkLabel2.Location = New System.Drawing.Point(15, 45)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(75, 16)
        Me.LinkLabel2.TabIndex = 1
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Language..."
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.White
        Me.LinkLabel1.Location = New System.Drawing.Point(15, 20)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 16)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "About..."
        '
        'panel_About
        '
        Me.panel_About.BackColor = System.Drawing.Color.Transparent
        Me.panel_About.Controls.Add(Me.Label22)
        Me.panel_About.Controls.Add(Me.Label21)
        Me.panel_About.Controls.Add(Me.Label7)
        Me.panel_About.Controls.Add(Me.Label2)
        Me.panel_About.Controls.Add(Me.LinkLabel5)
        Me.panel_About.Controls.Add(Me.LinkLabel13)
        Me.panel_About.Controls.Add(Me.LinkLabel12)
        Me.panel_About.Controls.Add(Me.LinkLabel9)
        Me.panel_About.Controls.Add(Me.Label1)
        Me.panel_About.Controls.Add(Me.PictureBox4)
        Me.panel_About.Controls.Add(Me.LinkLabel11)
        Me.panel_About.Controls.Add(Me.Label17)
        Me.panel_About.Controls.Add(Me.Label16)
        Me.panel_About.Controls.Add(Me.Label15)
        Me.panel_About.Controls.Add(Me.Label14)
        Me.panel_About.Controls.Add(Me.Label13)
        Me.panel_About.Controls.Add(Me.Label12)
        Me.panel_About.Location = New System.Drawing.Point(165, 3)
        Me.panel_About.Name = "panel_About"
        Me.panel_About.Size = New System.Drawing.Size(350, 370)
        Me.panel_About.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label22.Location = New System.Drawing.Point(125, 163)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 13)
        Me.Label22.TabIndex = 57
        Me.Label22.Text = "PCID:"
        Me.Label22.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label21.Location = New System.Drawing.Point(20, 162)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 16)
        Me.Label21.TabIndex = 56
        Me.Label21.Text = "PCID:"
        Me.Label21.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(125, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 16)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "Label7"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 16)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Title"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel5.LinkColor = System.Drawing.Color.DarkSlateGray
        Me.LinkLabel5.Location = New System.Drawing.Point(20, 335)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(58, 16)
        Me.LinkLabel5.TabIndex = 53
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Tell us..."
        Me.LinkLabel5.Visible = False
        '
        'LinkLabel13
        '
        Me.LinkLabel13.AutoSize = True
        Me.LinkLabel13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel13.LinkColor = System.Drawing.Color.DarkSlateGray
        Me.LinkLabel13.Location = New System.Drawing.Point(20, 310)
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.Size = New System.Drawing.Size(64, 16)
        Me.LinkLabel13.TabIndex = 52
        Me.LinkLabel13.TabStop = True
        Me.LinkLabel13.Text = "Subscribe"
        Me.LinkLabel13.Visible = False
        '
        'LinkLabel12
        '
        Me.LinkLabel12.AutoSize = True
        Me.LinkLabel12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel12.LinkColor = System.Drawing.Color.DarkSlateGray
        Me.LinkLabel12.Location = New System.Drawing.Point(20, 285)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Size = New System.Drawing.Size(53, 16)
        Me.LinkLabel12.TabIndex = 51
        Me.LinkLabel12.TabStop = True
        Me.LinkLabel12.Text = "Support"
        '
        'LinkLabel9
        '
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel9.LinkColor = System.Drawing.Color.DarkSlateGray
        Me.LinkLabel9.Location = New System.Drawing.Point(20, 260)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(84, 16)
        Me.LinkLabel9.TabIndex = 50
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "Visit web site"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 16)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "about..."
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(306, 9)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.TabIndex = 48
        Me.PictureBox4.TabStop = False
        '
        'LinkLabel11
        '
        Me.LinkLabel11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel11.LinkColor = System.Drawing.Color.Red
        Me.LinkLabel11.Location = New System.Drawing.Point(20, 191)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(318, 60)
        Me.LinkLabel11.TabIndex = 47
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "if update available"
        Me.LinkLabel11.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.Location = New System.Drawing.Point(125, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(213, 33)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "line 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "line 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label16.Location = New System.Drawing.Point(20, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 16)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "Made in:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(125, 95)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 16)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "Label15"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(20, 95)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(87, 16)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "Release date:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(125, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 16)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "Label13"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(20, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 16)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "Version:"
        '
        'panel_Language
        '
        Me.panel_Language.Controls.Add(Me.LinkLabel3)
        Me.panel_Language.Controls.Add(Me.Label9)
        Me.panel_Language.Controls.Add(Me.Label8)
        Me.panel_Language.Controls.Add(Me.LanguageBox)
        Me.panel_Language.Location = New System.Drawing.Point(18, 465)
        Me.panel_Language.Name = "panel_Language"
        Me.panel_Language.Size = New System.Drawing.Size(350, 370)
        Me.panel_Language.TabIndex = 2
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkSlateGray
        Me.LinkLabel3.Location = New System.Drawing.Point(20, 92)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(79, 16)
        Me.LinkLabel3.TabIndex = 37
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Who help us"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(20, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(306, 71)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "translation status"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(20, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(220, 16)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "If possible use this language......."
        '
        'LanguageBox
        '
        Me.LanguageBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LanguageBox.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LanguageBox.FormattingEnabled = True
        Me.LanguageBox.Location = New System.Drawing.Point(23, 50)
        Me.LanguageBox.Name = "LanguageBox"
        Me.LanguageBox.Size = New System.Drawing.Size(195, 26)
        Me.LanguageBox.TabIndex = 31
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Location = New System.Drawing.Point(343, 382)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 27)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'panel_Activation
        '
        Me.panel_Activation.Controls.Add(Me.Button2)
        Me.panel_Activation.Controls.Add(Me.LinkLabel8)
        Me.panel_Activation.Controls.Add(Me.LinkLabel10)
        Me.panel_Activation.Controls.Add(Me.Label4)
        Me.panel_Activation.Controls.Add(Me.TextBox1)
        Me.panel_Activation.Controls.Add(Me.Label3)
        Me.panel_Activation.Location = New System.Drawing.Point(1233, 379)
        Me.panel_Activation.Name = "panel_Activation"
        Me.panel_Activation.Size = New System.Drawing.Size(350, 370)
        Me.panel_Activation.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.Location = New System.Drawing.Point(184, 182)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 27)
        Me.Button2.TabIndex = 21
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel8.LinkColor = System.Drawing.Color.DarkSlateGray
        Me.LinkLabel8.Location = New System.Drawing.Point(20, 145)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(168, 16)
        Me.LinkLabel8.TabIndex = 20
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "I forgot my activation key...."
        '
        'LinkLabel10
        '
        Me.LinkLabel10.AutoSize = True
        Me.LinkLabel10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel10.LinkColor = System.Drawing.Color.DarkSlateGray
        Me.LinkLabel10.Location = New System.Drawing.Point(20, 120)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(152, 16)
        Me.LinkLabel10.TabIndex = 19
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "Get new activation key...."
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(304, 34)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Enter your activation key below....."
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(23, 77)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(301, 27)
        Me.TextBox1.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "..Activation......"
        '
        'panel_ActivationAbout
        '
        Me.panel_ActivationAbout.Controls.Add(Me.LinkLabel6)
        Me.panel_ActivationAbout.Controls.Add(Me.LinkLabel7)
        Me.panel_ActivationAbout.Controls.Add(Me.Label6)
        Me.panel_ActivationAbout.Controls.Add(Me.Label5)
        Me.panel_ActivationAbout.Location = New System.Drawing.Point(1233, 3)
        Me.panel_ActivationAbout.Name = "panel_ActivationAbout"
        Me.panel_ActivationAbout.Size = New System.Drawing.Size(350, 370)
        Me.panel_ActivationAbout.TabIndex = 4
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel6.LinkColor = System.Drawing.Color.DarkSlateGray
        Me.LinkLabel6.Location = New System.Drawing.Point(20, 310)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(159, 16)
        Me.LinkLabel6.TabIndex = 21
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "My licenses and orders....."
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel7.LinkColor = System.Drawing.Color.DarkSlateGray
        Me.LinkLabel7.Location = New System.Drawing.Point(20, 335)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(120, 16)
        Me.LinkLabel7.TabIndex = 20
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "Cancel activation...."
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(20, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(307, 270)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "This product was activated ......."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 16)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Activation......"
        '
        'panel_Updates
        '
        Me.panel_Updates.Controls.Add(Me.Button3)
        Me.panel_Updates.Controls.Add(Me.updatesCaptionLabel)
        Me.panel_Updates.Controls.Add(Me.LinkLabel16)
        Me.panel_Updates.Controls.Add(Me.Button4)
        Me.panel_Updates.Controls.Add(Me.Label10)
        Me.panel_Updates.Location = New System.Drawing.Point(877, 3)
        Me.panel_Updates.Name = "panel_Updates"
        Me.panel_Updates.Size = New System.Drawing.Size(350, 370)
        Me.panel_Updates.TabIndex = 5
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button3.Location = New System.Drawing.Point(23, 126)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(303, 27)
        Me.Button3.TabIndex = 38
        Me.Button3.Text = "Search for updates..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'updatesCaptionLabel
        '
        Me.updatesCaptionLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.updatesCaptionLabel.Location = New System.Drawing.Point(20, 40)
        Me.updatesCaptionLabel.Name = "updatesCaptionLabel"
        Me.updatesCaptionLabel.Size = New System.Drawing.Size(306, 83)
        Me.updatesCaptionLabel.TabIndex = 37
        Me.updatesCaptionLabel.Text = "updatesCaptionLabel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3"
        '
        'LinkLabel16
        '
        Me.LinkLabel16.AutoSize = True
        Me.LinkLabel16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel16.Location = New System.Drawing.Point(20, 162)
        Me.LinkLabel16.Name = "LinkLabel16"
        Me.LinkLabel16.Size = New System.Drawing.Size(78, 16)
        Me.LinkLabel16.TabIndex = 36
        Me.LinkLabel16.TabStop = True
        Me.LinkLabel16.Text = "Whats new?"
        Me.LinkLabel16.Visible = False
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button4.Location = New System.Drawing.Point(23, 191)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(303, 27)
        Me.Button4.TabIndex = 34
        Me.Button4.Text = "install"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 16)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "updates"
        '
        'UpdatesCheckStarter
        '
        Me.UpdatesCheckStarter.Interval = 10
        '
        'panel_HelpUs
        '
        Me.panel_HelpUs.Controls.Add(Me.LinkLabel4)
        Me.panel_HelpUs.Controls.Add(Me.Label18)
        Me.panel_HelpUs.Controls.Add(Me.Label11)
        Me.panel_HelpUs.Location = New System.Drawing.Point(877, 379)
        Me.panel_HelpUs.Name = "panel_HelpUs"
        Me.panel_HelpUs.Size = New System.Drawing.Size(350, 370)
        Me.panel_HelpUs.TabIndex = 6
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DarkSlateGray
        Me.LinkLabel4.Location = New System.Drawing.Point(20, 40)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(53, 16)
        Me.LinkLabel4.TabIndex = 52
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Support"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.Location = New System.Drawing.Point(20, 67)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(306, 215)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "ddd" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(20, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 16)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "help us"
        '
        'panel_Staff
        '
        Me.panel_Staff.Controls.Add(Me.Panel4Names)
        Me.panel_Staff.Controls.Add(Me.Label20)
        Me.panel_Staff.Controls.Add(Me.Label19)
        Me.panel_Staff.Location = New System.Drawing.Point(374, 465)
        Me.panel_Staff.Name = "panel_Staff"
        Me.panel_Staff.Size = New System.Drawing.Size(350, 370)
        Me.panel_Staff.TabIndex = 7
        '
        'Panel4Names
        '
        Me.Panel4Names.AutoScroll = True
        Me.Panel4Names.Controls.Add(Me.PanelNames)
        Me.Panel4Names.Location = New System.Drawing.Point(23, 120)
        Me.Panel4Names.Name = "Panel4Names"
        Me.Panel4Names.Size = New System.Drawing.Size(311, 231)
        Me.Panel4Names.TabIndex = 40
        '
        'PanelNames
        '
        Me.PanelNames.Location = New System.Drawing.Point(0, 0)
        Me.PanelNames.Name = "PanelNames"
        Me.PanelNames.Size = New System.Drawing.Size(279, 16)
        Me.PanelNames.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.Location = New System.Drawing.Point(20, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(306, 64)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "ddd" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.Location = New System.Drawing.Point(20, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 16)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "staff"
        '
        'sysProtocol_Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(515, 419)
        Me.ControlBox = False
        Me.Controls.Add(Me.panel_Staff)
        Me.Controls.Add(Me.panel_HelpUs)
        Me.Controls.Add(Me.panel_Updates)
        Me.Controls.Add(Me.panel_About)
        Me.Controls.Add(Me.panel_ActivationAbout)
        Me.Controls.Add(Me.panel_Activation)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.panel_Language)
        Me.Controls.Add(Me.PanelLEFT)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "sysProtocol_Settings"
        Me.Text = "sysProtocol2"
        Me.PanelLEFT.ResumeLayout(False)
        Me.PanelLEFT.PerformLayout()
        Me.panel_About.ResumeLayout(False)
        Me.panel_About.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_Language.ResumeLayout(False)
        Me.panel_Language.PerformLayout()
        Me.panel_Activation.ResumeLayout(False)
        Me.panel_Activation.PerformLayout()
        Me.panel_ActivationAbout.ResumeLayout(False)
        Me.panel_ActivationAbout.PerformLayout()
        Me.panel_Updates.ResumeLayout(False)
        Me.panel_Updates.PerformLayout()
        Me.panel_HelpUs.ResumeLayout(False)
        Me.panel_HelpUs.PerformLayout()
        Me.panel_Staff.ResumeLayout(False)
        Me.panel_Staff.PerformLayout()
        Me.Panel4Names.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelLEFT As System.Windows.Forms.Panel
    Friend WithEvents panel_About As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel11 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents panel_Language As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LanguageBox As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel13 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel12 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents panel_Activation As System.Windows.Forms.Panel
    Friend WithEvents panel_ActivationAbout As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel8 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel10 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel14 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel15 As System.Windows.Forms.LinkLabel
    Friend WithEvents panel_Updates As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel16 As System.Windows.Forms.LinkLabel
    Friend WithEvents updatesCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents UpdatesCheckStarter As System.Windows.Forms.Timer
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents panel_HelpUs As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents panel_Staff As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel17 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel4Names As System.Windows.Forms.Panel
    Friend WithEvents PanelNames As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
End Class
