<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStartup))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTrialStart = New System.Windows.Forms.Label
        Me.lblTrialEnd = New System.Windows.Forms.Label
        Me.lblTrialMessage = New System.Windows.Forms.Label
        Me.lnkBuyNow = New System.Windows.Forms.LinkLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnRegister = New System.Windows.Forms.Button
        Me.btnContinue = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Your trial began"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Your trial ends"
        '
        'lblTrialStart
        '
        Me.lblTrialStart.AutoSize = True
        Me.lblTrialStart.Location = New System.Drawing.Point(115, 26)
        Me.lblTrialStart.Name = "lblTrialStart"
        Me.lblTrialStart.Size = New System.Drawing.Size(39, 14)
        Me.lblTrialStart.TabIndex = 2
        Me.lblTrialStart.Text = "Label3"
        '
        'lblTrialEnd
        '
        Me.lblTrialEnd.AutoSize = True
        Me.lblTrialEnd.Location = New System.Drawing.Point(115, 49)
        Me.lblTrialEnd.Name = "lblTrialEnd"
        Me.lblTrialEnd.Size = New System.Drawing.Size(39, 14)
        Me.lblTrialEnd.TabIndex = 3
        Me.lblTrialEnd.Text = "Label3"
        '
        'lblTrialMessage
        '
        Me.lblTrialMessage.Location = New System.Drawing.Point(12, 70)
        Me.lblTrialMessage.Name = "lblTrialMessage"
        Me.lblTrialMessage.Size = New System.Drawing.Size(175, 57)
        Me.lblTrialMessage.TabIndex = 4
        Me.lblTrialMessage.Text = "Label3"
        '
        'lnkBuyNow
        '
        Me.lnkBuyNow.AutoSize = True
        Me.lnkBuyNow.LinkColor = System.Drawing.Color.Navy
        Me.lnkBuyNow.Location = New System.Drawing.Point(12, 135)
        Me.lnkBuyNow.Name = "lnkBuyNow"
        Me.lnkBuyNow.Size = New System.Drawing.Size(161, 14)
        Me.lnkBuyNow.TabIndex = 5
        Me.lnkBuyNow.TabStop = True
        Me.lnkBuyNow.Text = "Buy Your Registration Key Now"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.MyMaelstromBigLogo
        Me.PictureBox1.Location = New System.Drawing.Point(202, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 86)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(48, 161)
        Me.txtKey.MaxLength = 16
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(125, 20)
        Me.txtKey.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(12, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 14)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Key:"
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(202, 160)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(100, 23)
        Me.btnRegister.TabIndex = 9
        Me.btnRegister.Text = "Register"
        Me.btnRegister.UseVisualStyleBackColor = True
        '
        'btnContinue
        '
        Me.btnContinue.Location = New System.Drawing.Point(202, 193)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(100, 23)
        Me.btnContinue.TabIndex = 10
        Me.btnContinue.Text = "Continue Trial"
        Me.btnContinue.UseVisualStyleBackColor = True
        '
        'frmStartup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 225)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lnkBuyNow)
        Me.Controls.Add(Me.lblTrialMessage)
        Me.Controls.Add(Me.lblTrialEnd)
        Me.Controls.Add(Me.lblTrialStart)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStartup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MyMaelstrom Trial"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTrialStart As System.Windows.Forms.Label
    Friend WithEvents lblTrialEnd As System.Windows.Forms.Label
    Friend WithEvents lblTrialMessage As System.Windows.Forms.Label
    Friend WithEvents lnkBuyNow As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents btnContinue As System.Windows.Forms.Button
End Class
