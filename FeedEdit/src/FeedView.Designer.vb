Partial Class FeedView

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents web As AxSHDocVw.AxWebBrowser
    Friend WithEvents txtFeed As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FeedView))
        Me.web = New AxSHDocVw.AxWebBrowser()
        Me.txtFeed = New System.Windows.Forms.TextBox()
        CType(Me.web, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'web
        '
        Me.web.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.web.Enabled = True
        Me.web.Location = New System.Drawing.Point(0, 32)
        Me.web.OcxState = CType(resources.GetObject("web.OcxState"), System.Windows.Forms.AxHost.State)
        Me.web.Size = New System.Drawing.Size(664, 424)
        Me.web.TabIndex = 0
        '
        'txtFeed
        '
        Me.txtFeed.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtFeed.Location = New System.Drawing.Point(0, 8)
        Me.txtFeed.Name = "txtFeed"
        Me.txtFeed.Size = New System.Drawing.Size(664, 20)
        Me.txtFeed.TabIndex = 1
        Me.txtFeed.Text = ""
        '
        'FeedView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(664, 454)
        Me.Controls.Add(Me.txtFeed)
        Me.Controls.Add(Me.web)
        Me.Name = "FeedView"
        Me.Text = "XML View"
        CType(Me.web, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
