<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sediStartForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.panelSetPassword = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.panelAskPassword = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.panelDiskOperations = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.changeLanguageLink = New System.Windows.Forms.LinkLabel()
        Me.panelProcessing = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panelChoosePartition = New System.Windows.Forms.Panel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label14 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.panelSettings = New System.Windows.Forms.Panel()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.panelNavigator = New System.Windows.Forms.Panel()
        Me.LinkLabel14 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel()
        Me.panelSetPassword.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAskPassword.SuspendLayout()
        Me.panelDiskOperations.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelProcessing.SuspendLayout()
        Me.panelChoosePartition.SuspendLayout()
        Me.panelSettings.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelNavigator.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(321, 465)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(185, 35)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "open"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(130, 465)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(185, 35)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'panelSetPassword
        '
        Me.panelSetPassword.BackColor = System.Drawing.Color.White
        Me.panelSetPassword.Controls.Add(Me.Button3)
        Me.panelSetPassword.Controls.Add(Me.Button8)
        Me.panelSetPassword.Controls.Add(Me.PictureBox3)
        Me.panelSetPassword.Controls.Add(Me.CheckBox4)
        Me.panelSetPassword.Controls.Add(Me.CheckBox3)
        Me.panelSetPassword.Controls.Add(Me.Label8)
        Me.panelSetPassword.Controls.Add(Me.TextBox4)
        Me.panelSetPassword.Controls.Add(Me.Label5)
        Me.panelSetPassword.Controls.Add(Me.Label4)
        Me.panelSetPassword.Controls.Add(Me.TextBox3)
        Me.panelSetPassword.Controls.Add(Me.TextBox2)
        Me.panelSetPassword.Location = New System.Drawing.Point(149, 531)
        Me.panelSetPassword.Name = "panelSetPassword"
        Me.panelSetPassword.Size = New System.Drawing.Size(550, 525)
        Me.panelSetPassword.TabIndex = 2
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(321, 465)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(185, 35)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(46, 465)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(185, 35)
        Me.Button8.TabIndex = 3
        Me.Button8.Text = "canc..."
        Me.Button8.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.pro
        Me.PictureBox3.Location = New System.Drawing.Point(22, 206)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 11)
        Me.PictureBox3.TabIndex = 25
        Me.PictureBox3.TabStop = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(46, 226)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(171, 20)
        Me.CheckBox4.TabIndex = 24
        Me.CheckBox4.Text = "restart pc on invalid pass"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(46, 202)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(182, 20)
        Me.CheckBox3.TabIndex = 23
        Me.CheckBox3.Text = "delete files after 10 unsucc"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(43, 283)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Label8"
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(46, 305)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(460, 29)
        Me.TextBox4.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(43, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Label5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(40, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 27)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Label4"
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(46, 151)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox3.Size = New System.Drawing.Size(459, 29)
        Me.TextBox3.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(45, 84)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox2.Size = New System.Drawing.Size(461, 29)
        Me.TextBox2.TabIndex = 0
        '
        'panelAskPassword
        '
        Me.panelAskPassword.BackColor = System.Drawing.Color.White
        Me.panelAskPassword.Controls.Add(Me.Button4)
        Me.panelAskPassword.Controls.Add(Me.Button7)
        Me.panelAskPassword.Controls.Add(Me.LinkLabel6)
        Me.panelAskPassword.Controls.Add(Me.LinkLabel7)
        Me.panelAskPassword.Controls.Add(Me.Label3)
        Me.panelAskPassword.Controls.Add(Me.LinkLabel3)
        Me.panelAskPassword.Controls.Add(Me.TextBox1)
        Me.panelAskPassword.Controls.Add(Me.LinkLabel8)
        Me.panelAskPassword.Location = New System.Drawing.Point(705, 0)
        Me.panelAskPassword.Name = "panelAskPassword"
        Me.panelAskPassword.Size = New System.Drawing.Size(550, 525)
        Me.panelAskPassword.TabIndex = 3
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(321, 465)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(185, 35)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Butt..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(46, 465)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(185, 35)
        Me.Button7.TabIndex = 2
        Me.Button7.Text = "canc..."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Red
        Me.LinkLabel6.Location = New System.Drawing.Point(43, 186)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(54, 16)
        Me.LinkLabel6.TabIndex = 15
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "updates"
        Me.LinkLabel6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabel7.Location = New System.Drawing.Point(43, 160)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(121, 16)
        Me.LinkLabel7.TabIndex = 5
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "recovery by email..."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(40, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 27)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Ent pass..."
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabel3.Location = New System.Drawing.Point(42, 134)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(49, 16)
        Me.LinkLabel3.TabIndex = 2
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "reset..."
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(46, 84)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox1.Size = New System.Drawing.Size(460, 29)
        Me.TextBox1.TabIndex = 0
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabel8.Location = New System.Drawing.Point(22, 312)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(51, 16)
        Me.LinkLabel8.TabIndex = 18
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "tell true"
        Me.LinkLabel8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LinkLabel8.Visible = False
        '
        'panelDiskOperations
        '
        Me.panelDiskOperations.BackColor = System.Drawing.Color.White
        Me.panelDiskOperations.Controls.Add(Me.Button1)
        Me.panelDiskOperations.Controls.Add(Me.Button10)
        Me.panelDiskOperations.Controls.Add(Me.Button2)
        Me.panelDiskOperations.Controls.Add(Me.LinkLabel12)
        Me.panelDiskOperations.Controls.Add(Me.Label10)
        Me.panelDiskOperations.Controls.Add(Me.TextBox5)
        Me.panelDiskOperations.Controls.Add(Me.LinkLabel11)
        Me.panelDiskOperations.Controls.Add(Me.LinkLabel10)
        Me.panelDiskOperations.Controls.Add(Me.LinkLabel9)
        Me.panelDiskOperations.Controls.Add(Me.Label7)
        Me.panelDiskOperations.Controls.Add(Me.PictureBox1)
        Me.panelDiskOperations.Controls.Add(Me.LinkLabel4)
        Me.panelDiskOperations.Controls.Add(Me.Label1)
        Me.panelDiskOperations.Controls.Add(Me.LinkLabel1)
        Me.panelDiskOperations.Controls.Add(Me.Label6)
        Me.panelDiskOperations.Controls.Add(Me.LinkLabel2)
        Me.panelDiskOperations.Location = New System.Drawing.Point(706, 531)
        Me.panelDiskOperations.Name = "panelDiskOperations"
        Me.panelDiskOperations.Size = New System.Drawing.Size(550, 525)
        Me.panelDiskOperations.TabIndex = 4
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(45, 465)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(79, 35)
        Me.Button10.TabIndex = 2
        Me.Button10.Text = "<<<"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'LinkLabel12
        '
        Me.LinkLabel12.AutoSize = True
        Me.LinkLabel12.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabel12.Location = New System.Drawing.Point(43, 140)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Size = New System.Drawing.Size(32, 16)
        Me.LinkLabel12.TabIndex = 25
        Me.LinkLabel12.TabStop = True
        Me.LinkLabel12.Text = "size"
        Me.LinkLabel12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(42, 242)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "disk name..."
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox5.Location = New System.Drawing.Point(45, 262)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(208, 22)
        Me.TextBox5.TabIndex = 18
        '
        'LinkLabel11
        '
        Me.LinkLabel11.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabel11.Location = New System.Drawing.Point(377, 311)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(128, 28)
        Me.LinkLabel11.TabIndex = 24
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "Change"
        Me.LinkLabel11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LinkLabel10
        '
        Me.LinkLabel10.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabel10.Location = New System.Drawing.Point(318, 165)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(189, 26)
        Me.LinkLabel10.TabIndex = 23
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "Change image..."
        Me.LinkLabel10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LinkLabel9
        '
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabel9.Location = New System.Drawing.Point(43, 215)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(61, 16)
        Me.LinkLabel9.TabIndex = 20
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "kill this..."
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(44, 360)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(462, 79)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "To start, choose a letter for the disk and click Create. When you are done, retur" & _
            "n to this screen to disable the disk, or simply shut down Windows (the disk will" & _
            " be disabled automatically)."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox1.Image = My.Resources.Resources.disk
        Me.PictureBox1.Location = New System.Drawing.Point(385, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(120, 120)
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabel4.Location = New System.Drawing.Point(44, 295)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(106, 16)
        Me.LinkLabel4.TabIndex = 9
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "open disks: DFG"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(432, 236)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 75)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "X"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(43, 190)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(57, 16)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "del pass"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(40, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(258, 81)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Secret Virtual Disk"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabel2.Location = New System.Drawing.Point(43, 165)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(85, 16)
        Me.LinkLabel2.TabIndex = 3
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "set new pass"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(1231, 1062)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(30, 29)
        Me.Button5.TabIndex = 5
        Me.Button5.Text = ">"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(1195, 1062)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(30, 29)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "<"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LinkLabel5.Location = New System.Drawing.Point(41, 230)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(43, 16)
        Me.LinkLabel5.TabIndex = 13
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "specs"
        Me.LinkLabel5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'changeLanguageLink
        '
        Me.changeLanguageLink.AutoSize = True
        Me.changeLanguageLink.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.changeLanguageLink.Location = New System.Drawing.Point(42, 265)
        Me.changeLanguageLink.Name = "changeLanguageLink"
        Me.changeLanguageLink.Size = New System.Drawing.Size(48, 16)
        Me.changeLanguageLink.TabIndex = 16
        Me.changeLanguageLink.TabStop = True
        Me.changeLanguageLink.Text = "Lang..."
        '
        'panelProcessing
        '
        Me.panelProcessing.BackColor = System.Drawing.Color.White
        Me.panelProcessing.Controls.Add(Me.Label12)
        Me.panelProcessing.Controls.Add(Me.ProgressBar1)
        Me.panelProcessing.Controls.Add(Me.Label2)
        Me.panelProcessing.Location = New System.Drawing.Point(149, 0)
        Me.panelProcessing.Name = "panelProcessing"
        Me.panelProcessing.Size = New System.Drawing.Size(550, 525)
        Me.panelProcessing.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.Location = New System.Drawing.Point(40, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(142, 27)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Hidden Disk"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(45, 465)
        Me.ProgressBar1.MarqueeAnimationSpeed = 5
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(460, 30)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(42, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "555-010..."
        '
        'panelChoosePartition
        '
        Me.panelChoosePartition.BackColor = System.Drawing.Color.White
        Me.panelChoosePartition.Controls.Add(Me.Button9)
        Me.panelChoosePartition.Controls.Add(Me.Button11)
        Me.panelChoosePartition.Controls.Add(Me.Label13)
        Me.panelChoosePartition.Controls.Add(Me.ListView1)
        Me.panelChoosePartition.Location = New System.Drawing.Point(1261, 0)
        Me.panelChoosePartition.Name = "panelChoosePartition"
        Me.panelChoosePartition.Size = New System.Drawing.Size(550, 525)
        Me.panelChoosePartition.TabIndex = 6
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(321, 465)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(185, 35)
        Me.Button9.TabIndex = 0
        Me.Button9.Text = "add..."
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(46, 465)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(185, 35)
        Me.Button11.TabIndex = 1
        Me.Button11.Text = "setts..."
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(40, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(187, 27)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Your partitions..."
        '
        'ListView1
        '
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(23, 99)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(483, 330)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(80, 80)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(1817, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(225, 16)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Double click partition to work with it..."
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "PNG files 120x120|*.png"
        '
        'panelSettings
        '
        Me.panelSettings.BackColor = System.Drawing.Color.White
        Me.panelSettings.Controls.Add(Me.Button12)
        Me.panelSettings.Controls.Add(Me.CheckBox2)
        Me.panelSettings.Controls.Add(Me.Label11)
        Me.panelSettings.Controls.Add(Me.PictureBox2)
        Me.panelSettings.Controls.Add(Me.CheckBox1)
        Me.panelSettings.Controls.Add(Me.changeLanguageLink)
        Me.panelSettings.Controls.Add(Me.LinkLabel5)
        Me.panelSettings.Controls.Add(Me.Label9)
        Me.panelSettings.Location = New System.Drawing.Point(1262, 531)
        Me.panelSettings.Name = "panelSettings"
        Me.panelSettings.Size = New System.Drawing.Size(550, 525)
        Me.panelSettings.TabIndex = 7
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(321, 465)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(185, 35)
        Me.Button12.TabIndex = 1
        Me.Button12.Text = "ok..."
        Me.Button12.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(44, 190)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(109, 20)
        Me.CheckBox2.TabIndex = 22
        Me.CheckBox2.Text = "Calculate size"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(66, 116)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(440, 65)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Label11"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.pro
        Me.PictureBox2.Location = New System.Drawing.Point(22, 88)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 11)
        Me.PictureBox2.TabIndex = 20
        Me.PictureBox2.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(46, 84)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(87, 20)
        Me.CheckBox1.TabIndex = 19
        Me.CheckBox1.Text = "accelerate"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(40, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(121, 27)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Settings..."
        '
        'panelNavigator
        '
        Me.panelNavigator.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.panelNavigator.Controls.Add(Me.LinkLabel14)
        Me.panelNavigator.Controls.Add(Me.LinkLabel13)
        Me.panelNavigator.Location = New System.Drawing.Point(0, 0)
        Me.panelNavigator.Name = "panelNavigator"
        Me.panelNavigator.Size = New System.Drawing.Size(150, 525)
        Me.panelNavigator.TabIndex = 8
        '
        'LinkLabel14
        '
        Me.LinkLabel14.AutoSize = True
        Me.LinkLabel14.LinkColor = System.Drawing.Color.White
        Me.LinkLabel14.Location = New System.Drawing.Point(24, 454)
        Me.LinkLabel14.Name = "LinkLabel14"
        Me.LinkLabel14.Size = New System.Drawing.Size(86, 16)
        Me.LinkLabel14.TabIndex = 10
        Me.LinkLabel14.TabStop = True
        Me.LinkLabel14.Text = "Free Updates"
        '
        'LinkLabel13
        '
        Me.LinkLabel13.AutoSize = True
        Me.LinkLabel13.LinkColor = System.Drawing.Color.White
        Me.LinkLabel13.Location = New System.Drawing.Point(24, 479)
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.Size = New System.Drawing.Size(76, 16)
        Me.LinkLabel13.TabIndex = 9
        Me.LinkLabel13.TabStop = True
        Me.LinkLabel13.Text = "softvendor.example"
        '
        'sediStartForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(699, 525)
        Me.Controls.Add(Me.panelNavigator)
        Me.Controls.Add(Me.panelSettings)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.panelChoosePartition)
        Me.Controls.Add(Me.panelDiskOperations)
        Me.Controls.Add(Me.panelAskPassword)
        Me.Controls.Add(Me.panelSetPassword)
        Me.Controls.Add(Me.panelProcessing)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "sediStartForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "715; 563"
        Me.panelSetPassword.ResumeLayout(False)
        Me.panelSetPassword.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAskPassword.ResumeLayout(False)
        Me.panelAskPassword.PerformLayout()
        Me.panelDiskOperations.ResumeLayout(False)
        Me.panelDiskOperations.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelProcessing.ResumeLayout(False)
        Me.panelProcessing.PerformLayout()
        Me.panelChoosePartition.ResumeLayout(False)
        Me.panelChoosePartition.PerformLayout()
        Me.panelSettings.ResumeLayout(False)
        Me.panelSettings.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelNavigator.ResumeLayout(False)
        Me.panelNavigator.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents panelSetPassword As System.Windows.Forms.Panel
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents panelAskPassword As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents panelDiskOperations As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panelProcessing As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents changeLanguageLink As System.Windows.Forms.LinkLabel
    Friend WithEvents panelChoosePartition As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel8 As System.Windows.Forms.LinkLabel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel10 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel11 As System.Windows.Forms.LinkLabel
    Friend WithEvents panelSettings As System.Windows.Forms.Panel
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel12 As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents panelNavigator As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel13 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel14 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
