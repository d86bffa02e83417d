<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.DefinitionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaskDefinitionStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReportsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompTodayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompYesterdayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompThisWeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompLastWeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompThisMonthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnfinishedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnfTodayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnfYesterdayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnfThisWeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnfLastWeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnfThisMonthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewProjectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompletedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dgvToDo = New System.Windows.Forms.DataGridView()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnProjectStart = New System.Windows.Forms.Button()
        Me.btnProjectDone = New System.Windows.Forms.Button()
        Me.dgvProjects = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNoProjects = New System.Windows.Forms.Label()
        Me.lblNoTasks = New System.Windows.Forms.Label()
        Me.mnuMain.SuspendLayout()
        CType(Me.ProjectsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvToDo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinitionsToolStripMenuItem, Me.ProjectsToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(474, 24)
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Text = "Main Menu"
        '
        'DefinitionsToolStripMenuItem
        '
        Me.DefinitionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TaskDefinitionStripMenuItem, Me.ToolStripSeparator1, Me.ReportsToolStripMenuItem1, Me.UnfinishedToolStripMenuItem, Me.CustomToolStripMenuItem1})
        Me.DefinitionsToolStripMenuItem.Name = "DefinitionsToolStripMenuItem"
        Me.DefinitionsToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.DefinitionsToolStripMenuItem.Text = "General Tasks"
        '
        'TaskDefinitionStripMenuItem
        '
        Me.TaskDefinitionStripMenuItem.Name = "TaskDefinitionStripMenuItem"
        Me.TaskDefinitionStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.TaskDefinitionStripMenuItem.Text = "Definitions"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(130, 6)
        '
        'ReportsToolStripMenuItem1
        '
        Me.ReportsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompTodayToolStripMenuItem, Me.CompYesterdayToolStripMenuItem, Me.CompThisWeekToolStripMenuItem, Me.CompLastWeekToolStripMenuItem, Me.CompThisMonthToolStripMenuItem})
        Me.ReportsToolStripMenuItem1.Name = "ReportsToolStripMenuItem1"
        Me.ReportsToolStripMenuItem1.Size = New System.Drawing.Size(133, 22)
        Me.ReportsToolStripMenuItem1.Text = "Completed"
        '
        'CompTodayToolStripMenuItem
        '
        Me.CompTodayToolStripMenuItem.Name = "CompTodayToolStripMenuItem"
        Me.CompTodayToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.CompTodayToolStripMenuItem.Text = "Today"
        '
        'CompYesterdayToolStripMenuItem
        '
        Me.CompYesterdayToolStripMenuItem.Name = "CompYesterdayToolStripMenuItem"
        Me.CompYesterdayToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.CompYesterdayToolStripMenuItem.Text = "Yesterday"
        '
        'CompThisWeekToolStripMenuItem
        '
        Me.CompThisWeekToolStripMenuItem.Name = "CompThisWeekToolStripMenuItem"
        Me.CompThisWeekToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.CompThisWeekToolStripMenuItem.Text = "This week"
        '
        'CompLastWeekToolStripMenuItem
        '
        Me.CompLastWeekToolStripMenuItem.Name = "CompLastWeekToolStripMenuItem"
        Me.CompLastWeekToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.CompLastWeekToolStripMenuItem.Text = "Last week"
        '
        'CompThisMonthToolStripMenuItem
        '
        Me.CompThisMonthToolStripMenuItem.Name = "CompThisMonthToolStripMenuItem"
        Me.CompThisMonthToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.CompThisMonthToolStripMenuItem.Text = "This month"
        '
        'UnfinishedToolStripMenuItem
        '
        Me.UnfinishedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnfTodayToolStripMenuItem, Me.UnfYesterdayToolStripMenuItem, Me.UnfThisWeekToolStripMenuItem, Me.UnfLastWeekToolStripMenuItem, Me.UnfThisMonthToolStripMenuItem})
        Me.UnfinishedToolStripMenuItem.Name = "UnfinishedToolStripMenuItem"
        Me.UnfinishedToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.UnfinishedToolStripMenuItem.Text = "Unfinished"
        '
        'UnfTodayToolStripMenuItem
        '
        Me.UnfTodayToolStripMenuItem.Name = "UnfTodayToolStripMenuItem"
        Me.UnfTodayToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.UnfTodayToolStripMenuItem.Text = "Today"
        '
        'UnfYesterdayToolStripMenuItem
        '
        Me.UnfYesterdayToolStripMenuItem.Name = "UnfYesterdayToolStripMenuItem"
        Me.UnfYesterdayToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.UnfYesterdayToolStripMenuItem.Text = "Yesterday"
        '
        'UnfThisWeekToolStripMenuItem
        '
        Me.UnfThisWeekToolStripMenuItem.Name = "UnfThisWeekToolStripMenuItem"
        Me.UnfThisWeekToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.UnfThisWeekToolStripMenuItem.Text = "This week"
        '
        'UnfLastWeekToolStripMenuItem
        '
        Me.UnfLastWeekToolStripMenuItem.Name = "UnfLastWeekToolStripMenuItem"
        Me.UnfLastWeekToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.UnfLastWeekToolStripMenuItem.Text = "Last week"
        '
        'UnfThisMonthToolStripMenuItem
        '
        Me.UnfThisMonthToolStripMenuItem.Name = "UnfThisMonthToolStripMenuItem"
        Me.UnfThisMonthToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.UnfThisMonthToolStripMenuItem.Text = "This month"
        '
        'CustomToolStripMenuItem1
        '
        Me.CustomToolStripMenuItem1.Name = "CustomToolStripMenuItem1"
        Me.CustomToolStripMenuItem1.Size = New System.Drawing.Size(133, 22)
        Me.CustomToolStripMenuItem1.Text = "Custom"
        '
        'ProjectsToolStripMenuItem
        '
        Me.ProjectsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewProjectToolStripMenuItem1, Me.CompletedToolStripMenuItem})
        Me.ProjectsToolStripMenuItem.Name = "ProjectsToolStripMenuItem"
        Me.ProjectsToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.ProjectsToolStripMenuItem.Text = "Projects"
        '
        'NewProjectToolStripMenuItem1
        '
        Me.NewProjectToolStripMenuItem1.Name = "NewProjectToolStripMenuItem1"
        Me.NewProjectToolStripMenuItem1.Size = New System.Drawing.Size(132, 22)
        Me.NewProjectToolStripMenuItem1.Text = "Definitions"
        '
        'CompletedToolStripMenuItem
        '
        Me.CompletedToolStripMenuItem.Name = "CompletedToolStripMenuItem"
        Me.CompletedToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.CompletedToolStripMenuItem.Text = "Completed"
        '
        'ProjectsBindingSource
        '
        Me.ProjectsBindingSource.DataMember = "Projects"
        '
        'dgvToDo
        '
        Me.dgvToDo.AllowUserToAddRows = False
        Me.dgvToDo.AllowUserToResizeColumns = False
        Me.dgvToDo.AllowUserToResizeRows = False
        Me.dgvToDo.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvToDo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvToDo.Location = New System.Drawing.Point(0, 238)
        Me.dgvToDo.MultiSelect = False
        Me.dgvToDo.Name = "dgvToDo"
        Me.dgvToDo.ReadOnly = True
        Me.dgvToDo.Size = New System.Drawing.Size(475, 208)
        Me.dgvToDo.TabIndex = 3
        '
        'btnDone
        '
        Me.btnDone.Enabled = False
        Me.btnDone.Location = New System.Drawing.Point(386, 213)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(75, 20)
        Me.btnDone.TabIndex = 5
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Enabled = False
        Me.btnStart.Location = New System.Drawing.Point(305, 213)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(75, 20)
        Me.btnStart.TabIndex = 4
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnProjectStart
        '
        Me.btnProjectStart.Enabled = False
        Me.btnProjectStart.Location = New System.Drawing.Point(305, 39)
        Me.btnProjectStart.Name = "btnProjectStart"
        Me.btnProjectStart.Size = New System.Drawing.Size(75, 20)
        Me.btnProjectStart.TabIndex = 1
        Me.btnProjectStart.Text = "Start"
        Me.btnProjectStart.UseVisualStyleBackColor = True
        '
        'btnProjectDone
        '
        Me.btnProjectDone.Enabled = False
        Me.btnProjectDone.Location = New System.Drawing.Point(386, 39)
        Me.btnProjectDone.Name = "btnProjectDone"
        Me.btnProjectDone.Size = New System.Drawing.Size(75, 20)
        Me.btnProjectDone.TabIndex = 2
        Me.btnProjectDone.Text = "Done"
        Me.btnProjectDone.UseVisualStyleBackColor = True
        '
        'dgvProjects
        '
        Me.dgvProjects.AllowUserToAddRows = False
        Me.dgvProjects.AllowUserToResizeColumns = False
        Me.dgvProjects.AllowUserToResizeRows = False
        Me.dgvProjects.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvProjects.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProjects.Location = New System.Drawing.Point(0, 64)
        Me.dgvProjects.MultiSelect = False
        Me.dgvProjects.Name = "dgvProjects"
        Me.dgvProjects.ReadOnly = True
        Me.dgvProjects.Size = New System.Drawing.Size(475, 133)
        Me.dgvProjects.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(0, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Projects"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(-1, 217)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "General Tasks"
        '
        'lblNoProjects
        '
        Me.lblNoProjects.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblNoProjects.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoProjects.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNoProjects.Location = New System.Drawing.Point(1, 134)
        Me.lblNoProjects.Name = "lblNoProjects"
        Me.lblNoProjects.Size = New System.Drawing.Size(474, 20)
        Me.lblNoProjects.TabIndex = 10
        Me.lblNoProjects.Text = "There are no projects today"
        Me.lblNoProjects.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNoProjects.Visible = False
        '
        'lblNoTasks
        '
        Me.lblNoTasks.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblNoTasks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoTasks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNoTasks.Location = New System.Drawing.Point(1, 308)
        Me.lblNoTasks.Name = "lblNoTasks"
        Me.lblNoTasks.Size = New System.Drawing.Size(474, 20)
        Me.lblNoTasks.TabIndex = 11
        Me.lblNoTasks.Text = "There are no tasks today"
        Me.lblNoTasks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNoTasks.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(474, 444)
        Me.Controls.Add(Me.lblNoTasks)
        Me.Controls.Add(Me.lblNoProjects)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvProjects)
        Me.Controls.Add(Me.btnProjectDone)
        Me.Controls.Add(Me.btnProjectStart)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.dgvToDo)
        Me.Controls.Add(Me.mnuMain)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(700, 250)
        Me.MainMenuStrip = Me.mnuMain
        Me.MaximumSize = New System.Drawing.Size(480, 476)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MyMaelstrom"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        CType(Me.ProjectsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvToDo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents DefinitionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskDefinitionStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjectsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dgvToDo As System.Windows.Forms.DataGridView
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnProjectStart As System.Windows.Forms.Button
    Friend WithEvents btnProjectDone As System.Windows.Forms.Button
    Friend WithEvents dgvProjects As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNoProjects As System.Windows.Forms.Label
    Friend WithEvents lblNoTasks As System.Windows.Forms.Label
    Friend WithEvents ProjectsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewProjectToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReportsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompTodayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompYesterdayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompThisWeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompLastWeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompThisMonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnfinishedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnfTodayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnfYesterdayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnfThisWeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnfLastWeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnfThisMonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompletedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
