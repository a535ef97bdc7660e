<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGoodbye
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnDonate As System.Windows.Forms.Button
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lnkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents lblAdvice As System.Windows.Forms.Label
    Friend WithEvents btnDonate2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnWMP As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmGoodbye))
        Me.btnDonate = New System.Windows.Forms.Button
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lnkWebsite = New System.Windows.Forms.LinkLabel
        Me.lblAdvice = New System.Windows.Forms.Label
        Me.btnDonate2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnWMP = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnDonate
        '
        Me.btnDonate.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right))
        Me.btnDonate.BackgroundImage = CType(resources.GetObject("btnDonate.BackgroundImage"), System.Drawing.Image)
        Me.btnDonate.ForeColor = System.Drawing.Color.White
        Me.btnDonate.Location = New System.Drawing.Point(160, 232)
        Me.btnDonate.Name = "btnDonate"
        Me.btnDonate.Size = New System.Drawing.Size(64, 32)
        Me.btnDonate.TabIndex = 22
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right))
        Me.lblVersion.Location = New System.Drawing.Point(376, 264)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(128, 16)
        Me.lblVersion.TabIndex = 21
        '
        'lnkWebsite
        '
        Me.lnkWebsite.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right))
        Me.lnkWebsite.Location = New System.Drawing.Point(400, 248)
        Me.lnkWebsite.Name = "lnkWebsite"
        Me.lnkWebsite.Size = New System.Drawing.Size(104, 16)
        Me.lnkWebsite.TabIndex = 20
        Me.lnkWebsite.TabStop = True
        Me.lnkWebsite.Text = "http://www.fixersoftware.example"
        '
        'lblAdvice
        '
        Me.lblAdvice.Location = New System.Drawing.Point(8, 16)
        Me.lblAdvice.Name = "lblAdvice"
        Me.lblAdvice.Size = New System.Drawing.Size(496, 192)
        Me.lblAdvice.TabIndex = 23
        '
        'btnDonate2
        '
        Me.btnDonate2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDonate2.Location = New System.Drawing.Point(16, 232)
        Me.btnDonate2.Name = "btnDonate2"
        Me.btnDonate2.Size = New System.Drawing.Size(136, 32)
        Me.btnDonate2.TabIndex = 1
        Me.btnDonate2.Text = "Donate!"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(320, 232)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 32)
        Me.Button1.TabIndex = 25
        Me.Button1.Text = "Close"
        '
        'btnWMP
        '
        Me.btnWMP.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWMP.Location = New System.Drawing.Point(232, 232)
        Me.btnWMP.Name = "btnWMP"
        Me.btnWMP.Size = New System.Drawing.Size(80, 32)
        Me.btnWMP.TabIndex = 26
        Me.btnWMP.Text = "Start WMP"
        '
        'frmGoodbye
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(512, 283)
        Me.Controls.Add(Me.btnWMP)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnDonate2)
        Me.Controls.Add(Me.lblAdvice)
        Me.Controls.Add(Me.btnDonate)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lnkWebsite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGoodbye"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Finish up"
        Me.ResumeLayout(False)

    End Sub

End Class
