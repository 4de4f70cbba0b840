Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtname1 As System.Windows.Forms.TextBox
    Friend WithEvents txtlink1 As System.Windows.Forms.TextBox
    Friend WithEvents txtlink2 As System.Windows.Forms.TextBox
    Friend WithEvents txtName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtlink3 As System.Windows.Forms.TextBox
    Friend WithEvents txtName3 As System.Windows.Forms.TextBox
    Friend WithEvents txtlink4 As System.Windows.Forms.TextBox
    Friend WithEvents txtname4 As System.Windows.Forms.TextBox
    Friend WithEvents txtlink5 As System.Windows.Forms.TextBox
    Friend WithEvents txtname5 As System.Windows.Forms.TextBox
    Friend WithEvents txtlink10 As System.Windows.Forms.TextBox
    Friend WithEvents txtname10 As System.Windows.Forms.TextBox
    Friend WithEvents txtlink9 As System.Windows.Forms.TextBox
    Friend WithEvents txtname9 As System.Windows.Forms.TextBox
    Friend WithEvents txtname7 As System.Windows.Forms.TextBox
    Friend WithEvents txtlink7 As System.Windows.Forms.TextBox
    Friend WithEvents txtname8 As System.Windows.Forms.TextBox
    Friend WithEvents txtlink8 As System.Windows.Forms.TextBox
    Friend WithEvents txtlink6 As System.Windows.Forms.TextBox
    Friend WithEvents txtname6 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lnkCheck1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel8 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtChanged As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel10 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtname1 = New System.Windows.Forms.TextBox
        Me.txtlink1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtlink2 = New System.Windows.Forms.TextBox
        Me.txtName2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtlink3 = New System.Windows.Forms.TextBox
        Me.txtName3 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtlink4 = New System.Windows.Forms.TextBox
        Me.txtname4 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtlink5 = New System.Windows.Forms.TextBox
        Me.txtname5 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtlink10 = New System.Windows.Forms.TextBox
        Me.txtname10 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtlink9 = New System.Windows.Forms.TextBox
        Me.txtname9 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtlink8 = New System.Windows.Forms.TextBox
        Me.txtname8 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtlink7 = New System.Windows.Forms.TextBox
        Me.txtname7 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtlink6 = New System.Windows.Forms.TextBox
        Me.txtname6 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.lnkCheck1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel
        Me.txtChanged = New System.Windows.Forms.TextBox
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(264, 64)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(264, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Feed Editor"
        '
        'txtname1
        '
        Me.txtname1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname1.Location = New System.Drawing.Point(16, 96)
        Me.txtname1.Name = "txtname1"
        Me.txtname1.Size = New System.Drawing.Size(200, 21)
        Me.txtname1.TabIndex = 2
        Me.txtname1.Text = "TextBox1"
        '
        'txtlink1
        '
        Me.txtlink1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlink1.Location = New System.Drawing.Point(240, 96)
        Me.txtlink1.Name = "txtlink1"
        Me.txtlink1.Size = New System.Drawing.Size(440, 21)
        Me.txtlink1.TabIndex = 3
        Me.txtlink1.Text = "TextBox2"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Feed Title"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(240, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Feed Link"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(240, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Feed Link"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Feed Title"
        '
        'txtlink2
        '
        Me.txtlink2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlink2.Location = New System.Drawing.Point(240, 144)
        Me.txtlink2.Name = "txtlink2"
        Me.txtlink2.Size = New System.Drawing.Size(440, 21)
        Me.txtlink2.TabIndex = 7
        Me.txtlink2.Text = "TextBox3"
        '
        'txtName2
        '
        Me.txtName2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName2.Location = New System.Drawing.Point(16, 144)
        Me.txtName2.Name = "txtName2"
        Me.txtName2.Size = New System.Drawing.Size(200, 21)
        Me.txtName2.TabIndex = 6
        Me.txtName2.Text = "TextBox4"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(240, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Feed Link"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Feed Title"
        '
        'txtlink3
        '
        Me.txtlink3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlink3.Location = New System.Drawing.Point(240, 192)
        Me.txtlink3.Name = "txtlink3"
        Me.txtlink3.Size = New System.Drawing.Size(440, 21)
        Me.txtlink3.TabIndex = 11
        Me.txtlink3.Text = "TextBox5"
        '
        'txtName3
        '
        Me.txtName3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName3.Location = New System.Drawing.Point(16, 192)
        Me.txtName3.Name = "txtName3"
        Me.txtName3.Size = New System.Drawing.Size(200, 21)
        Me.txtName3.TabIndex = 10
        Me.txtName3.Text = "TextBox6"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(240, 224)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Feed Link"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 224)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Feed Title"
        '
        'txtlink4
        '
        Me.txtlink4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlink4.Location = New System.Drawing.Point(240, 240)
        Me.txtlink4.Name = "txtlink4"
        Me.txtlink4.Size = New System.Drawing.Size(440, 21)
        Me.txtlink4.TabIndex = 15
        Me.txtlink4.Text = "TextBox7"
        '
        'txtname4
        '
        Me.txtname4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname4.Location = New System.Drawing.Point(16, 240)
        Me.txtname4.Name = "txtname4"
        Me.txtname4.Size = New System.Drawing.Size(200, 21)
        Me.txtname4.TabIndex = 14
        Me.txtname4.Text = "TextBox8"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(240, 272)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 16)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Feed Link"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 272)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Feed Title"
        '
        'txtlink5
        '
        Me.txtlink5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlink5.Location = New System.Drawing.Point(240, 288)
        Me.txtlink5.Name = "txtlink5"
        Me.txtlink5.Size = New System.Drawing.Size(440, 21)
        Me.txtlink5.TabIndex = 19
        Me.txtlink5.Text = "TextBox9"
        '
        'txtname5
        '
        Me.txtname5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname5.Location = New System.Drawing.Point(16, 288)
        Me.txtname5.Name = "txtname5"
        Me.txtname5.Size = New System.Drawing.Size(200, 21)
        Me.txtname5.TabIndex = 18
        Me.txtname5.Text = "TextBox10"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(240, 504)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 16)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "Feed Link"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 504)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 16)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "Feed Title"
        '
        'txtlink10
        '
        Me.txtlink10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlink10.Location = New System.Drawing.Point(240, 520)
        Me.txtlink10.Name = "txtlink10"
        Me.txtlink10.Size = New System.Drawing.Size(440, 21)
        Me.txtlink10.TabIndex = 39
        Me.txtlink10.Text = "TextBox11"
        '
        'txtname10
        '
        Me.txtname10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname10.Location = New System.Drawing.Point(16, 520)
        Me.txtname10.Name = "txtname10"
        Me.txtname10.Size = New System.Drawing.Size(200, 21)
        Me.txtname10.TabIndex = 38
        Me.txtname10.Text = "TextBox12"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(240, 464)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 16)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "Feed Link"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(16, 464)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 16)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "Feed Title"
        '
        'txtlink9
        '
        Me.txtlink9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlink9.Location = New System.Drawing.Point(240, 480)
        Me.txtlink9.Name = "txtlink9"
        Me.txtlink9.Size = New System.Drawing.Size(440, 21)
        Me.txtlink9.TabIndex = 35
        Me.txtlink9.Text = "TextBox13"
        '
        'txtname9
        '
        Me.txtname9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname9.Location = New System.Drawing.Point(16, 480)
        Me.txtname9.Name = "txtname9"
        Me.txtname9.Size = New System.Drawing.Size(200, 21)
        Me.txtname9.TabIndex = 34
        Me.txtname9.Text = "TextBox14"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(240, 416)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 16)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Feed Link"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(16, 416)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 16)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Feed Title"
        '
        'txtlink8
        '
        Me.txtlink8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlink8.Location = New System.Drawing.Point(240, 432)
        Me.txtlink8.Name = "txtlink8"
        Me.txtlink8.Size = New System.Drawing.Size(440, 21)
        Me.txtlink8.TabIndex = 31
        Me.txtlink8.Text = "TextBox15"
        '
        'txtname8
        '
        Me.txtname8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname8.Location = New System.Drawing.Point(16, 432)
        Me.txtname8.Name = "txtname8"
        Me.txtname8.Size = New System.Drawing.Size(200, 21)
        Me.txtname8.TabIndex = 30
        Me.txtname8.Text = "TextBox16"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(240, 368)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(96, 16)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "Feed Link"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(16, 368)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 16)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "Feed Title"
        '
        'txtlink7
        '
        Me.txtlink7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlink7.Location = New System.Drawing.Point(240, 384)
        Me.txtlink7.Name = "txtlink7"
        Me.txtlink7.Size = New System.Drawing.Size(440, 21)
        Me.txtlink7.TabIndex = 27
        Me.txtlink7.Text = "TextBox17"
        '
        'txtname7
        '
        Me.txtname7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname7.Location = New System.Drawing.Point(16, 384)
        Me.txtname7.Name = "txtname7"
        Me.txtname7.Size = New System.Drawing.Size(200, 21)
        Me.txtname7.TabIndex = 26
        Me.txtname7.Text = "TextBox18"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(240, 320)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(96, 16)
        Me.Label20.TabIndex = 25
        Me.Label20.Text = "Feed Link"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(16, 320)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 16)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "Feed Title"
        '
        'txtlink6
        '
        Me.txtlink6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlink6.Location = New System.Drawing.Point(240, 336)
        Me.txtlink6.Name = "txtlink6"
        Me.txtlink6.Size = New System.Drawing.Size(440, 21)
        Me.txtlink6.TabIndex = 23
        Me.txtlink6.Text = "TextBox19"
        '
        'txtname6
        '
        Me.txtname6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname6.Location = New System.Drawing.Point(16, 336)
        Me.txtname6.Name = "txtname6"
        Me.txtname6.Size = New System.Drawing.Size(200, 21)
        Me.txtname6.TabIndex = 22
        Me.txtname6.Text = "TextBox20"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(664, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 23)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "Save"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(664, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 23)
        Me.Button2.TabIndex = 43
        Me.Button2.Text = "Close"
        '
        'lnkCheck1
        '
        Me.lnkCheck1.Location = New System.Drawing.Point(680, 104)
        Me.lnkCheck1.Name = "lnkCheck1"
        Me.lnkCheck1.Size = New System.Drawing.Size(100, 16)
        Me.lnkCheck1.TabIndex = 44
        Me.lnkCheck1.TabStop = True
        Me.lnkCheck1.Text = "Check Feed"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(680, 152)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel1.TabIndex = 45
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Check Feed"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Location = New System.Drawing.Point(680, 200)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel2.TabIndex = 46
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Check Feed"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Location = New System.Drawing.Point(680, 248)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel3.TabIndex = 47
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Check Feed"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.Location = New System.Drawing.Point(680, 296)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel4.TabIndex = 48
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Check Feed"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.Location = New System.Drawing.Point(680, 344)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel5.TabIndex = 49
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Check Feed"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.Location = New System.Drawing.Point(680, 392)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel6.TabIndex = 50
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Check Feed"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.Location = New System.Drawing.Point(680, 432)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel7.TabIndex = 51
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "Check Feed"
        '
        'LinkLabel8
        '
        Me.LinkLabel8.Location = New System.Drawing.Point(680, 480)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel8.TabIndex = 52
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "Check Feed"
        '
        'LinkLabel9
        '
        Me.LinkLabel9.Location = New System.Drawing.Point(680, 520)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel9.TabIndex = 53
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "Check Feed"
        '
        'txtChanged
        '
        Me.txtChanged.Location = New System.Drawing.Point(504, 16)
        Me.txtChanged.Name = "txtChanged"
        Me.txtChanged.TabIndex = 54
        Me.txtChanged.Text = "no"
        '
        'LinkLabel10
        '
        Me.LinkLabel10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel10.Location = New System.Drawing.Point(200, 560)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(368, 23)
        Me.LinkLabel10.TabIndex = 55
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "For help and support please visit my blog"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(600, 120)
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 56
        Me.Button3.Text = "Button3"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(240, 120)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(336, 21)
        Me.TextBox1.TabIndex = 57
        Me.TextBox1.Text = "TextBox1"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(600, 160)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 58
        Me.Button4.Text = "Button4"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(798, 580)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.LinkLabel10)
        Me.Controls.Add(Me.txtChanged)
        Me.Controls.Add(Me.LinkLabel9)
        Me.Controls.Add(Me.LinkLabel8)
        Me.Controls.Add(Me.LinkLabel7)
        Me.Controls.Add(Me.LinkLabel6)
        Me.Controls.Add(Me.LinkLabel5)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lnkCheck1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtlink10)
        Me.Controls.Add(Me.txtname10)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtlink9)
        Me.Controls.Add(Me.txtname9)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtlink8)
        Me.Controls.Add(Me.txtname8)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtlink7)
        Me.Controls.Add(Me.txtname7)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtlink6)
        Me.Controls.Add(Me.txtname6)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtlink5)
        Me.Controls.Add(Me.txtname5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtlink4)
        Me.Controls.Add(Me.txtname4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtlink3)
        Me.Controls.Add(Me.txtName3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtlink2)
        Me.Controls.Add(Me.txtName2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtlink1)
        Me.Controls.Add(Me.txtname1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "My RSS Reader - Feed Editor"
        Me.ResumeLayout(False)

    End Sub

End Class
