<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewTask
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewTask))
		Me.Label1 = New System.Windows.Forms.Label()
		Me.cboTasks = New System.Windows.Forms.ComboBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.cboCategories = New System.Windows.Forms.ComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.cboSubCategories = New System.Windows.Forms.ComboBox()
		Me.btnAccept = New System.Windows.Forms.Button()
		Me.txtMinutes = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.txtHours = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.txtDays = New System.Windows.Forms.TextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.cboFrequency = New System.Windows.Forms.ComboBox()
		Me.cboDayDate = New System.Windows.Forms.ComboBox()
		Me.dtpFrequency = New System.Windows.Forms.DateTimePicker()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.cboPriority = New System.Windows.Forms.ComboBox()
		Me.btnDeleteTask = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(0, 94)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(36, 14)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "Tasks"
		'
		'cboTasks
		'
		Me.cboTasks.FormattingEnabled = True
		Me.cboTasks.Location = New System.Drawing.Point(79, 91)
		Me.cboTasks.Name = "cboTasks"
		Me.cboTasks.Size = New System.Drawing.Size(323, 22)
		Me.cboTasks.TabIndex = 6
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(0, 15)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(59, 14)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "Categories"
		'
		'cboCategories
		'
		Me.cboCategories.FormattingEnabled = True
		Me.cboCategories.Location = New System.Drawing.Point(79, 12)
		Me.cboCategories.Name = "cboCategories"
		Me.cboCategories.Size = New System.Drawing.Size(323, 22)
		Me.cboCategories.TabIndex = 1
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(0, 43)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(82, 14)
		Me.Label3.TabIndex = 2
		Me.Label3.Text = "Sub-Categories"
		'
		'cboSubCategories
		'
		Me.cboSubCategories.FormattingEnabled = True
		Me.cboSubCategories.Location = New System.Drawing.Point(79, 40)
		Me.cboSubCategories.Name = "cboSubCategories"
		Me.cboSubCategories.Size = New System.Drawing.Size(323, 22)
		Me.cboSubCategories.TabIndex = 3
		'
		'btnAccept
		'
		Me.btnAccept.Enabled = False
		Me.btnAccept.Location = New System.Drawing.Point(326, 222)
		Me.btnAccept.Name = "btnAccept"
		Me.btnAccept.Size = New System.Drawing.Size(75, 20)
		Me.btnAccept.TabIndex = 20
		Me.btnAccept.Text = "Accept"
		Me.btnAccept.UseVisualStyleBackColor = True
		'
		'txtMinutes
		'
		Me.txtMinutes.AcceptsReturn = True
		Me.txtMinutes.AcceptsTab = True
		Me.txtMinutes.Location = New System.Drawing.Point(244, 138)
		Me.txtMinutes.Name = "txtMinutes"
		Me.txtMinutes.Size = New System.Drawing.Size(30, 20)
		Me.txtMinutes.TabIndex = 12
		Me.txtMinutes.Text = "0"
		Me.txtMinutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(280, 141)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(44, 14)
		Me.Label9.TabIndex = 13
		Me.Label9.Text = "Minutes"
		'
		'txtHours
		'
		Me.txtHours.AcceptsReturn = True
		Me.txtHours.AcceptsTab = True
		Me.txtHours.Location = New System.Drawing.Point(161, 138)
		Me.txtHours.Name = "txtHours"
		Me.txtHours.Size = New System.Drawing.Size(30, 20)
		Me.txtHours.TabIndex = 10
		Me.txtHours.Text = "0"
		Me.txtHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(197, 141)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(36, 14)
		Me.Label8.TabIndex = 11
		Me.Label8.Text = "Hours"
		'
		'txtDays
		'
		Me.txtDays.AcceptsReturn = True
		Me.txtDays.AcceptsTab = True
		Me.txtDays.Location = New System.Drawing.Point(78, 138)
		Me.txtDays.Name = "txtDays"
		Me.txtDays.Size = New System.Drawing.Size(30, 20)
		Me.txtDays.TabIndex = 8
		Me.txtDays.Text = "0"
		Me.txtDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(114, 141)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(32, 14)
		Me.Label7.TabIndex = 9
		Me.Label7.Text = "Days"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(0, 122)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(96, 14)
		Me.Label10.TabIndex = 7
		Me.Label10.Text = "Time to complete..."
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(0, 169)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(72, 14)
		Me.Label4.TabIndex = 14
		Me.Label4.Text = "Do this task..."
		'
		'cboFrequency
		'
		Me.cboFrequency.FormattingEnabled = True
		Me.cboFrequency.Items.AddRange(New Object() {"Once on...", "Daily beginning...", "Weekly on...", "Bi-weekly on...", "Monthly on...", "Twice yearly beginning...", "Once a year on..."})
		Me.cboFrequency.Location = New System.Drawing.Point(78, 166)
		Me.cboFrequency.Name = "cboFrequency"
		Me.cboFrequency.Size = New System.Drawing.Size(131, 22)
		Me.cboFrequency.TabIndex = 15
		'
		'cboDayDate
		'
		Me.cboDayDate.FormattingEnabled = True
		Me.cboDayDate.Location = New System.Drawing.Point(234, 166)
		Me.cboDayDate.Name = "cboDayDate"
		Me.cboDayDate.Size = New System.Drawing.Size(167, 22)
		Me.cboDayDate.TabIndex = 16
		Me.cboDayDate.Visible = False
		'
		'dtpFrequency
		'
		Me.dtpFrequency.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.dtpFrequency.Location = New System.Drawing.Point(234, 166)
		Me.dtpFrequency.Name = "dtpFrequency"
		Me.dtpFrequency.Size = New System.Drawing.Size(81, 20)
		Me.dtpFrequency.TabIndex = 17
		Me.dtpFrequency.Visible = False
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(0, 197)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(40, 14)
		Me.Label5.TabIndex = 18
		Me.Label5.Text = "Priority"
		'
		'cboPriority
		'
		Me.cboPriority.FormattingEnabled = True
		Me.cboPriority.Items.AddRange(New Object() {"Critical", "Important", "Normal"})
		Me.cboPriority.Location = New System.Drawing.Point(78, 194)
		Me.cboPriority.Name = "cboPriority"
		Me.cboPriority.Size = New System.Drawing.Size(131, 22)
		Me.cboPriority.TabIndex = 19
		'
		'btnDeleteTask
		'
		Me.btnDeleteTask.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnDeleteTask.Enabled = False
		Me.btnDeleteTask.Image = CType(resources.GetObject("btnDeleteTask.Image"), System.Drawing.Image)
		Me.btnDeleteTask.Location = New System.Drawing.Point(379, 66)
		Me.btnDeleteTask.Name = "btnDeleteTask"
		Me.btnDeleteTask.Size = New System.Drawing.Size(23, 24)
		Me.btnDeleteTask.TabIndex = 4
		Me.btnDeleteTask.UseVisualStyleBackColor = False
		'
		'frmNewTask
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(408, 245)
		Me.Controls.Add(Me.btnDeleteTask)
		Me.Controls.Add(Me.cboPriority)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.dtpFrequency)
		Me.Controls.Add(Me.cboDayDate)
		Me.Controls.Add(Me.cboFrequency)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.txtMinutes)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.txtHours)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.txtDays)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.btnAccept)
		Me.Controls.Add(Me.cboSubCategories)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.cboCategories)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.cboTasks)
		Me.Controls.Add(Me.Label1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(800, 400)
		Me.Name = "frmNewTask"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Task Definition"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboTasks As System.Windows.Forms.ComboBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cboCategories As System.Windows.Forms.ComboBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents cboSubCategories As System.Windows.Forms.ComboBox
	Friend WithEvents btnAccept As System.Windows.Forms.Button
	Friend WithEvents txtMinutes As System.Windows.Forms.TextBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents txtHours As System.Windows.Forms.TextBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents txtDays As System.Windows.Forms.TextBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents cboFrequency As System.Windows.Forms.ComboBox
	Friend WithEvents cboDayDate As System.Windows.Forms.ComboBox
	Friend WithEvents dtpFrequency As System.Windows.Forms.DateTimePicker
	Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents btnDeleteTask As System.Windows.Forms.Button
End Class
