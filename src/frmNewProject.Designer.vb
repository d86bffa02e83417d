<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewProject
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewProject))
        Me.cboSubCategories = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboCategories = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboProjects = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpProjectStart = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpProjectDue = New System.Windows.Forms.DateTimePicker()
        Me.lstProjectTasks = New System.Windows.Forms.ListBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnEditCategory = New System.Windows.Forms.Button()
        Me.btnEditSubCategory = New System.Windows.Forms.Button()
        Me.btnEditProjectName = New System.Windows.Forms.Button()
        Me.grpProjectTasks = New System.Windows.Forms.GroupBox()
        Me.cboTaskPriority = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnNewTasks = New System.Windows.Forms.Button()
        Me.txtMinutes = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtHours = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDays = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTasks = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnDeleteProject = New System.Windows.Forms.Button()
        Me.btnTaskOrder = New System.Windows.Forms.Button()
        Me.cboPriority = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.grpProjectTasks.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboSubCategories
        '
        Me.cboSubCategories.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSubCategories.FormattingEnabled = True
        Me.cboSubCategories.Location = New System.Drawing.Point(88, 85)
        Me.cboSubCategories.Name = "cboSubCategories"
        Me.cboSubCategories.Size = New System.Drawing.Size(323, 22)
        Me.cboSubCategories.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Sub-Categories"
        '
        'cboCategories
        '
        Me.cboCategories.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCategories.FormattingEnabled = True
        Me.cboCategories.Location = New System.Drawing.Point(88, 34)
        Me.cboCategories.Name = "cboCategories"
        Me.cboCategories.Size = New System.Drawing.Size(323, 22)
        Me.cboCategories.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Categories"
        '
        'cboProjects
        '
        Me.cboProjects.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboProjects.FormattingEnabled = True
        Me.cboProjects.Location = New System.Drawing.Point(88, 136)
        Me.cboProjects.Name = "cboProjects"
        Me.cboProjects.Size = New System.Drawing.Size(323, 22)
        Me.cboProjects.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Projects"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 14)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Project Start"
        '
        'dtpProjectStart
        '
        Me.dtpProjectStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpProjectStart.Location = New System.Drawing.Point(88, 166)
        Me.dtpProjectStart.Name = "dtpProjectStart"
        Me.dtpProjectStart.Size = New System.Drawing.Size(88, 20)
        Me.dtpProjectStart.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(241, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 14)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Project Due"
        '
        'dtpProjectDue
        '
        Me.dtpProjectDue.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpProjectDue.Location = New System.Drawing.Point(320, 166)
        Me.dtpProjectDue.Name = "dtpProjectDue"
        Me.dtpProjectDue.Size = New System.Drawing.Size(91, 20)
        Me.dtpProjectDue.TabIndex = 9
        '
        'lstProjectTasks
        '
        Me.lstProjectTasks.FormattingEnabled = True
        Me.lstProjectTasks.ItemHeight = 14
        Me.lstProjectTasks.Location = New System.Drawing.Point(89, 393)
        Me.lstProjectTasks.Name = "lstProjectTasks"
        Me.lstProjectTasks.Size = New System.Drawing.Size(316, 158)
        Me.lstProjectTasks.TabIndex = 27
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(282, 368)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 24)
        Me.btnDelete.TabIndex = 29
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnEditCategory
        '
        Me.btnEditCategory.Enabled = False
        Me.btnEditCategory.Location = New System.Drawing.Point(306, 11)
        Me.btnEditCategory.Name = "btnEditCategory"
        Me.btnEditCategory.Size = New System.Drawing.Size(105, 20)
        Me.btnEditCategory.TabIndex = 24
        Me.btnEditCategory.Text = "Edit Category"
        Me.btnEditCategory.UseVisualStyleBackColor = True
        '
        'btnEditSubCategory
        '
        Me.btnEditSubCategory.Enabled = False
        Me.btnEditSubCategory.Location = New System.Drawing.Point(306, 62)
        Me.btnEditSubCategory.Name = "btnEditSubCategory"
        Me.btnEditSubCategory.Size = New System.Drawing.Size(105, 20)
        Me.btnEditSubCategory.TabIndex = 25
        Me.btnEditSubCategory.Text = "Edit Sub-Category"
        Me.btnEditSubCategory.UseVisualStyleBackColor = True
        '
        'btnEditProjectName
        '
        Me.btnEditProjectName.Enabled = False
        Me.btnEditProjectName.Location = New System.Drawing.Point(306, 113)
        Me.btnEditProjectName.Name = "btnEditProjectName"
        Me.btnEditProjectName.Size = New System.Drawing.Size(105, 20)
        Me.btnEditProjectName.TabIndex = 26
        Me.btnEditProjectName.Text = "Edit Project Name"
        Me.btnEditProjectName.UseVisualStyleBackColor = True
        '
        'grpProjectTasks
        '
        Me.grpProjectTasks.Controls.Add(Me.cboTaskPriority)
        Me.grpProjectTasks.Controls.Add(Me.Label12)
        Me.grpProjectTasks.Controls.Add(Me.btnNewTasks)
        Me.grpProjectTasks.Controls.Add(Me.txtMinutes)
        Me.grpProjectTasks.Controls.Add(Me.Label9)
        Me.grpProjectTasks.Controls.Add(Me.txtHours)
        Me.grpProjectTasks.Controls.Add(Me.Label8)
        Me.grpProjectTasks.Controls.Add(Me.txtDays)
        Me.grpProjectTasks.Controls.Add(Me.Label7)
        Me.grpProjectTasks.Controls.Add(Me.Label10)
        Me.grpProjectTasks.Controls.Add(Me.txtTasks)
        Me.grpProjectTasks.Controls.Add(Me.Label4)
        Me.grpProjectTasks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpProjectTasks.Location = New System.Drawing.Point(8, 227)
        Me.grpProjectTasks.Name = "grpProjectTasks"
        Me.grpProjectTasks.Size = New System.Drawing.Size(403, 127)
        Me.grpProjectTasks.TabIndex = 12
        Me.grpProjectTasks.TabStop = False
        Me.grpProjectTasks.Text = "Project Tasks"
        '
        'cboTaskPriority
        '
        Me.cboTaskPriority.FormattingEnabled = True
        Me.cboTaskPriority.Items.AddRange(New Object() {"Critical", "Important", "Normal"})
        Me.cboTaskPriority.Location = New System.Drawing.Point(83, 73)
        Me.cboTaskPriority.Name = "cboTaskPriority"
        Me.cboTaskPriority.Size = New System.Drawing.Size(131, 22)
        Me.cboTaskPriority.TabIndex = 25
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 14)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Priority"
        '
        'btnNewTasks
        '
        Me.btnNewTasks.Enabled = False
        Me.btnNewTasks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNewTasks.Location = New System.Drawing.Point(297, 101)
        Me.btnNewTasks.Name = "btnNewTasks"
        Me.btnNewTasks.Size = New System.Drawing.Size(100, 20)
        Me.btnNewTasks.TabIndex = 26
        Me.btnNewTasks.Text = "Add Project Task"
        Me.btnNewTasks.UseVisualStyleBackColor = True
        '
        'txtMinutes
        '
        Me.txtMinutes.AcceptsReturn = True
        Me.txtMinutes.AcceptsTab = True
        Me.txtMinutes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMinutes.Location = New System.Drawing.Point(266, 46)
        Me.txtMinutes.Name = "txtMinutes"
        Me.txtMinutes.Size = New System.Drawing.Size(30, 20)
        Me.txtMinutes.TabIndex = 22
        Me.txtMinutes.Text = "0"
        Me.txtMinutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(302, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 14)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Minutes"
        '
        'txtHours
        '
        Me.txtHours.AcceptsReturn = True
        Me.txtHours.AcceptsTab = True
        Me.txtHours.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtHours.Location = New System.Drawing.Point(173, 46)
        Me.txtHours.Name = "txtHours"
        Me.txtHours.Size = New System.Drawing.Size(30, 20)
        Me.txtHours.TabIndex = 20
        Me.txtHours.Text = "0"
        Me.txtHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(209, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 14)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Hours"
        '
        'txtDays
        '
        Me.txtDays.AcceptsReturn = True
        Me.txtDays.AcceptsTab = True
        Me.txtDays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtDays.Location = New System.Drawing.Point(83, 46)
        Me.txtDays.Name = "txtDays"
        Me.txtDays.Size = New System.Drawing.Size(30, 20)
        Me.txtDays.TabIndex = 18
        Me.txtDays.Text = "0"
        Me.txtDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(119, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 14)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Days"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 14)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Time for Task"
        '
        'txtTasks
        '
        Me.txtTasks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtTasks.Location = New System.Drawing.Point(83, 19)
        Me.txtTasks.MaxLength = 100
        Me.txtTasks.Name = "txtTasks"
        Me.txtTasks.Size = New System.Drawing.Size(316, 20)
        Me.txtTasks.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 14)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Project Task"
        '
        'btnDeleteProject
        '
        Me.btnDeleteProject.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDeleteProject.Enabled = False
        Me.btnDeleteProject.Image = CType(resources.GetObject("btnDeleteProject.Image"), System.Drawing.Image)
        Me.btnDeleteProject.Location = New System.Drawing.Point(281, 111)
        Me.btnDeleteProject.Name = "btnDeleteProject"
        Me.btnDeleteProject.Size = New System.Drawing.Size(23, 24)
        Me.btnDeleteProject.TabIndex = 27
        Me.btnDeleteProject.UseVisualStyleBackColor = False
        '
        'btnTaskOrder
        '
        Me.btnTaskOrder.Enabled = False
        Me.btnTaskOrder.Location = New System.Drawing.Point(307, 370)
        Me.btnTaskOrder.Name = "btnTaskOrder"
        Me.btnTaskOrder.Size = New System.Drawing.Size(99, 20)
        Me.btnTaskOrder.TabIndex = 28
        Me.btnTaskOrder.Text = "Sort Tasks"
        Me.btnTaskOrder.UseVisualStyleBackColor = True
        '
        'cboPriority
        '
        Me.cboPriority.FormattingEnabled = True
        Me.cboPriority.Items.AddRange(New Object() {"Critical", "Important", "Normal"})
        Me.cboPriority.Location = New System.Drawing.Point(88, 194)
        Me.cboPriority.Name = "cboPriority"
        Me.cboPriority.Size = New System.Drawing.Size(131, 22)
        Me.cboPriority.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 197)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 14)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Priority"
        '
        'btnImport
        '
        Me.btnImport.Enabled = False
        Me.btnImport.Location = New System.Drawing.Point(244, 194)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(167, 23)
        Me.btnImport.TabIndex = 30
        Me.btnImport.Text = "Import Existing Project Definition"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Location = New System.Drawing.Point(91, 370)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(99, 20)
        Me.btnPrint.TabIndex = 31
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'frmNewProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(418, 555)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.cboPriority)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnTaskOrder)
        Me.Controls.Add(Me.btnDeleteProject)
        Me.Controls.Add(Me.grpProjectTasks)
        Me.Controls.Add(Me.btnEditProjectName)
        Me.Controls.Add(Me.btnEditSubCategory)
        Me.Controls.Add(Me.btnEditCategory)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.lstProjectTasks)
        Me.Controls.Add(Me.dtpProjectDue)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dtpProjectStart)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboSubCategories)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboCategories)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboProjects)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(600, 150)
        Me.Name = "frmNewProject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Project Definition"
        Me.grpProjectTasks.ResumeLayout(False)
        Me.grpProjectTasks.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboSubCategories As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboCategories As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboProjects As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpProjectStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpProjectDue As System.Windows.Forms.DateTimePicker
    Friend WithEvents lstProjectTasks As System.Windows.Forms.ListBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEditCategory As System.Windows.Forms.Button
    Friend WithEvents btnEditSubCategory As System.Windows.Forms.Button
    Friend WithEvents btnEditProjectName As System.Windows.Forms.Button
    Friend WithEvents grpProjectTasks As System.Windows.Forms.GroupBox
    Friend WithEvents btnNewTasks As System.Windows.Forms.Button
    Friend WithEvents txtMinutes As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtHours As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDays As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTasks As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteProject As System.Windows.Forms.Button
    Friend WithEvents btnTaskOrder As System.Windows.Forms.Button
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboTaskPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
End Class
