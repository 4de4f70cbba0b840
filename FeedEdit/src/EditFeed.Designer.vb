Partial Public Class EditFeed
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
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtdesc As System.Windows.Forms.TextBox
    Friend WithEvents txtLink As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents lblpath As System.Windows.Forms.Label
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents cmdget As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCat As System.Windows.Forms.TextBox
    Friend WithEvents lblOrgURL As System.Windows.Forms.Label
    Friend WithEvents lblOrgTitle As System.Windows.Forms.Label
    Friend WithEvents lblOrgDesc As System.Windows.Forms.Label
    Friend WithEvents lblOrgCat As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(EditFeed))
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtdesc = New System.Windows.Forms.TextBox()
        Me.txtLink = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.lblpath = New System.Windows.Forms.Label()
        Me.lblServer = New System.Windows.Forms.Label()
        Me.cmdget = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCat = New System.Windows.Forms.TextBox()
        Me.lblOrgURL = New System.Windows.Forms.Label()
        Me.lblOrgTitle = New System.Windows.Forms.Label()
        Me.lblOrgDesc = New System.Windows.Forms.Label()
        Me.lblOrgCat = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(8, 160)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(496, 20)
        Me.txtTitle.TabIndex = 2
        Me.txtTitle.Text = ""
        '
        'txtdesc
        '
        Me.txtdesc.Location = New System.Drawing.Point(8, 208)
        Me.txtdesc.Multiline = True
        Me.txtdesc.Name = "txtdesc"
        Me.txtdesc.Size = New System.Drawing.Size(504, 112)
        Me.txtdesc.TabIndex = 3
        Me.txtdesc.Text = ""
        '
        'txtLink
        '
        Me.txtLink.Location = New System.Drawing.Point(8, 104)
        Me.txtLink.Name = "txtLink"
        Me.txtLink.Size = New System.Drawing.Size(384, 20)
        Me.txtLink.TabIndex = 0
        Me.txtLink.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Title"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Description"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(368, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "RSS URL"
        '
        'cmdCancel
        '
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancel.Location = New System.Drawing.Point(400, 360)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(96, 32)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSave.Location = New System.Drawing.Point(296, 360)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(96, 32)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "Save"
        '
        'lblpath
        '
        Me.lblpath.Image = CType(resources.GetObject("lblpath.Image"), System.Drawing.Image)
        Me.lblpath.Location = New System.Drawing.Point(16, 240)
        Me.lblpath.Name = "lblpath"
        Me.lblpath.Size = New System.Drawing.Size(488, 23)
        Me.lblpath.TabIndex = 8
        Me.lblpath.Text = "Label4"
        Me.lblpath.Visible = False
        '
        'lblServer
        '
        Me.lblServer.Image = CType(resources.GetObject("lblServer.Image"), System.Drawing.Image)
        Me.lblServer.Location = New System.Drawing.Point(16, 216)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(488, 23)
        Me.lblServer.TabIndex = 9
        Me.lblServer.Text = "Label5"
        Me.lblServer.Visible = False
        '
        'cmdget
        '
        Me.cmdget.Enabled = False
        Me.cmdget.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdget.Location = New System.Drawing.Point(416, 96)
        Me.cmdget.Name = "cmdget"
        Me.cmdget.Size = New System.Drawing.Size(96, 32)
        Me.cmdget.TabIndex = 1
        Me.cmdget.Text = "Get Details"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(520, 80)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'cmdPreview
        '
        Me.cmdPreview.Enabled = False
        Me.cmdPreview.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPreview.Location = New System.Drawing.Point(192, 360)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(96, 32)
        Me.cmdPreview.TabIndex = 12
        Me.cmdPreview.Text = "Preview"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 320)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Category"
        '
        'txtCat
        '
        Me.txtCat.Location = New System.Drawing.Point(8, 336)
        Me.txtCat.Name = "txtCat"
        Me.txtCat.Size = New System.Drawing.Size(496, 20)
        Me.txtCat.TabIndex = 14
        Me.txtCat.Text = ""
        '
        'lblOrgURL
        '
        Me.lblOrgURL.Location = New System.Drawing.Point(592, 80)
        Me.lblOrgURL.Name = "lblOrgURL"
        Me.lblOrgURL.TabIndex = 15
        '
        'lblOrgTitle
        '
        Me.lblOrgTitle.Location = New System.Drawing.Point(592, 112)
        Me.lblOrgTitle.Name = "lblOrgTitle"
        Me.lblOrgTitle.TabIndex = 16
        '
        'lblOrgDesc
        '
        Me.lblOrgDesc.Location = New System.Drawing.Point(584, 144)
        Me.lblOrgDesc.Name = "lblOrgDesc"
        Me.lblOrgDesc.TabIndex = 17
        '
        'lblOrgCat
        '
        Me.lblOrgCat.Location = New System.Drawing.Point(584, 168)
        Me.lblOrgCat.Name = "lblOrgCat"
        Me.lblOrgCat.TabIndex = 18
        '
        'EditFeed
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(522, 408)
        Me.Controls.Add(Me.lblOrgCat)
        Me.Controls.Add(Me.lblOrgDesc)
        Me.Controls.Add(Me.lblOrgTitle)
        Me.Controls.Add(Me.lblOrgURL)
        Me.Controls.Add(Me.txtCat)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdget)
        Me.Controls.Add(Me.lblServer)
        Me.Controls.Add(Me.lblpath)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLink)
        Me.Controls.Add(Me.txtdesc)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "EditFeed"
        Me.Text = "New Feed"
        Me.ResumeLayout(False)

    End Sub

End Class
