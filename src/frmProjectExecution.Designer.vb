<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjectExecution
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProjectExecution))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnProjectTaskDone = New System.Windows.Forms.Button()
        Me.btnProjectTaskStart = New System.Windows.Forms.Button()
        Me.dgvProjectTasks = New System.Windows.Forms.DataGridView()
        Me.lblNoProjectTasks = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.NewProjectTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintProjectTasksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabProjectTasks = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grpNotes = New System.Windows.Forms.GroupBox()
        Me.btnPrintNotes = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.dgvDiary = New System.Windows.Forms.DataGridView()
        Me.lstDiaryID = New System.Windows.Forms.ListBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grpLists = New System.Windows.Forms.GroupBox()
        Me.btnPrintList = New System.Windows.Forms.Button()
        Me.btnDeleteListItem = New System.Windows.Forms.Button()
        Me.btnEditListItem = New System.Windows.Forms.Button()
        Me.txtListItem = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAddListItem = New System.Windows.Forms.Button()
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.btnStop = New System.Windows.Forms.Button()
        CType(Me.dgvProjectTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.tabProjectTasks.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpNotes.SuspendLayout()
        CType(Me.dgvDiary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.grpLists.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(12, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Project Tasks"
        '
        'btnProjectTaskDone
        '
        Me.btnProjectTaskDone.Enabled = False
        Me.btnProjectTaskDone.Location = New System.Drawing.Point(398, 70)
        Me.btnProjectTaskDone.Name = "btnProjectTaskDone"
        Me.btnProjectTaskDone.Size = New System.Drawing.Size(75, 20)
        Me.btnProjectTaskDone.TabIndex = 11
        Me.btnProjectTaskDone.Text = "Done"
        Me.btnProjectTaskDone.UseVisualStyleBackColor = True
        '
        'btnProjectTaskStart
        '
        Me.btnProjectTaskStart.Enabled = False
        Me.btnProjectTaskStart.Location = New System.Drawing.Point(236, 70)
        Me.btnProjectTaskStart.Name = "btnProjectTaskStart"
        Me.btnProjectTaskStart.Size = New System.Drawing.Size(75, 20)
        Me.btnProjectTaskStart.TabIndex = 10
        Me.btnProjectTaskStart.Text = "Start"
        Me.btnProjectTaskStart.UseVisualStyleBackColor = True
        '
        'dgvProjectTasks
        '
        Me.dgvProjectTasks.AllowUserToAddRows = False
        Me.dgvProjectTasks.AllowUserToResizeColumns = False
        Me.dgvProjectTasks.AllowUserToResizeRows = False
        Me.dgvProjectTasks.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvProjectTasks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProjectTasks.Location = New System.Drawing.Point(12, 95)
        Me.dgvProjectTasks.MultiSelect = False
        Me.dgvProjectTasks.Name = "dgvProjectTasks"
        Me.dgvProjectTasks.ReadOnly = True
        Me.dgvProjectTasks.Size = New System.Drawing.Size(475, 409)
        Me.dgvProjectTasks.TabIndex = 12
        '
        'lblNoProjectTasks
        '
        Me.lblNoProjectTasks.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblNoProjectTasks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoProjectTasks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNoProjectTasks.Location = New System.Drawing.Point(13, 210)
        Me.lblNoProjectTasks.Name = "lblNoProjectTasks"
        Me.lblNoProjectTasks.Size = New System.Drawing.Size(474, 20)
        Me.lblNoProjectTasks.TabIndex = 13
        Me.lblNoProjectTasks.Text = "There are no project tasks"
        Me.lblNoProjectTasks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNoProjectTasks.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Maroon
        Me.lblTitle.Location = New System.Drawing.Point(12, 40)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(475, 23)
        Me.lblTitle.TabIndex = 14
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewProjectTaskToolStripMenuItem, Me.PrintProjectTasksToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(814, 24)
        Me.MenuStrip1.TabIndex = 15
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'NewProjectTaskToolStripMenuItem
        '
        Me.NewProjectTaskToolStripMenuItem.Name = "NewProjectTaskToolStripMenuItem"
        Me.NewProjectTaskToolStripMenuItem.Size = New System.Drawing.Size(122, 20)
        Me.NewProjectTaskToolStripMenuItem.Text = "Manage project tasks"
        '
        'PrintProjectTasksToolStripMenuItem
        '
        Me.PrintProjectTasksToolStripMenuItem.Name = "PrintProjectTasksToolStripMenuItem"
        Me.PrintProjectTasksToolStripMenuItem.Size = New System.Drawing.Size(106, 20)
        Me.PrintProjectTasksToolStripMenuItem.Text = "Print project tasks"
        '
        'tabProjectTasks
        '
        Me.tabProjectTasks.Controls.Add(Me.TabPage1)
        Me.tabProjectTasks.Controls.Add(Me.TabPage2)
        Me.tabProjectTasks.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabProjectTasks.Location = New System.Drawing.Point(493, 40)
        Me.tabProjectTasks.Name = "tabProjectTasks"
        Me.tabProjectTasks.SelectedIndex = 0
        Me.tabProjectTasks.Size = New System.Drawing.Size(316, 468)
        Me.tabProjectTasks.TabIndex = 18
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grpNotes)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(308, 441)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Task Notes"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grpNotes
        '
        Me.grpNotes.Controls.Add(Me.btnPrintNotes)
        Me.grpNotes.Controls.Add(Me.btnDelete)
        Me.grpNotes.Controls.Add(Me.dgvDiary)
        Me.grpNotes.Controls.Add(Me.lstDiaryID)
        Me.grpNotes.Controls.Add(Me.btnAdd)
        Me.grpNotes.Controls.Add(Me.Label2)
        Me.grpNotes.Controls.Add(Me.btnEdit)
        Me.grpNotes.Controls.Add(Me.txtNote)
        Me.grpNotes.Location = New System.Drawing.Point(7, 8)
        Me.grpNotes.Name = "grpNotes"
        Me.grpNotes.Size = New System.Drawing.Size(293, 428)
        Me.grpNotes.TabIndex = 17
        Me.grpNotes.TabStop = False
        Me.grpNotes.Text = "Task Notes"
        '
        'btnPrintNotes
        '
        Me.btnPrintNotes.Location = New System.Drawing.Point(81, 18)
        Me.btnPrintNotes.Name = "btnPrintNotes"
        Me.btnPrintNotes.Size = New System.Drawing.Size(102, 20)
        Me.btnPrintNotes.TabIndex = 38
        Me.btnPrintNotes.Text = "Print Notes"
        Me.btnPrintNotes.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(160, 90)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 24)
        Me.btnDelete.TabIndex = 37
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'dgvDiary
        '
        Me.dgvDiary.AllowUserToAddRows = False
        Me.dgvDiary.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvDiary.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvDiary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDiary.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDiary.Location = New System.Drawing.Point(6, 115)
        Me.dgvDiary.MultiSelect = False
        Me.dgvDiary.Name = "dgvDiary"
        Me.dgvDiary.ReadOnly = True
        Me.dgvDiary.RowHeadersWidth = 10
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.dgvDiary.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDiary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvDiary.Size = New System.Drawing.Size(281, 307)
        Me.dgvDiary.TabIndex = 36
        '
        'lstDiaryID
        '
        Me.lstDiaryID.FormattingEnabled = True
        Me.lstDiaryID.ItemHeight = 14
        Me.lstDiaryID.Location = New System.Drawing.Point(75, 232)
        Me.lstDiaryID.Name = "lstDiaryID"
        Me.lstDiaryID.Size = New System.Drawing.Size(120, 74)
        Me.lstDiaryID.TabIndex = 35
        Me.lstDiaryID.Visible = False
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(185, 18)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(102, 20)
        Me.btnAdd.TabIndex = 34
        Me.btnAdd.Text = "Add Note"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(6, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 15)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Note"
        '
        'btnEdit
        '
        Me.btnEdit.Enabled = False
        Me.btnEdit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(185, 92)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(102, 20)
        Me.btnEdit.TabIndex = 32
        Me.btnEdit.Text = "Edit Selected Note"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNote.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(6, 41)
        Me.txtNote.MaxLength = 144
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(281, 43)
        Me.txtNote.TabIndex = 31
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grpLists)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(308, 441)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Task Items List"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grpLists
        '
        Me.grpLists.Controls.Add(Me.btnPrintList)
        Me.grpLists.Controls.Add(Me.btnDeleteListItem)
        Me.grpLists.Controls.Add(Me.btnEditListItem)
        Me.grpLists.Controls.Add(Me.txtListItem)
        Me.grpLists.Controls.Add(Me.Label3)
        Me.grpLists.Controls.Add(Me.btnAddListItem)
        Me.grpLists.Controls.Add(Me.dgvList)
        Me.grpLists.Location = New System.Drawing.Point(7, 8)
        Me.grpLists.Name = "grpLists"
        Me.grpLists.Size = New System.Drawing.Size(293, 428)
        Me.grpLists.TabIndex = 18
        Me.grpLists.TabStop = False
        Me.grpLists.Text = "Task Items List"
        '
        'btnPrintList
        '
        Me.btnPrintList.Location = New System.Drawing.Point(81, 18)
        Me.btnPrintList.Name = "btnPrintList"
        Me.btnPrintList.Size = New System.Drawing.Size(102, 20)
        Me.btnPrintList.TabIndex = 39
        Me.btnPrintList.Text = "Print List"
        Me.btnPrintList.UseVisualStyleBackColor = True
        '
        'btnDeleteListItem
        '
        Me.btnDeleteListItem.Enabled = False
        Me.btnDeleteListItem.Image = CType(resources.GetObject("btnDeleteListItem.Image"), System.Drawing.Image)
        Me.btnDeleteListItem.Location = New System.Drawing.Point(160, 90)
        Me.btnDeleteListItem.Name = "btnDeleteListItem"
        Me.btnDeleteListItem.Size = New System.Drawing.Size(23, 24)
        Me.btnDeleteListItem.TabIndex = 38
        Me.btnDeleteListItem.UseVisualStyleBackColor = True
        '
        'btnEditListItem
        '
        Me.btnEditListItem.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditListItem.Location = New System.Drawing.Point(185, 92)
        Me.btnEditListItem.Name = "btnEditListItem"
        Me.btnEditListItem.Size = New System.Drawing.Size(102, 20)
        Me.btnEditListItem.TabIndex = 4
        Me.btnEditListItem.Text = "Edit Selected Item"
        Me.btnEditListItem.UseVisualStyleBackColor = True
        '
        'txtListItem
        '
        Me.txtListItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtListItem.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtListItem.Location = New System.Drawing.Point(6, 41)
        Me.txtListItem.MaxLength = 100
        Me.txtListItem.Multiline = True
        Me.txtListItem.Name = "txtListItem"
        Me.txtListItem.Size = New System.Drawing.Size(281, 43)
        Me.txtListItem.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(6, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "List Item"
        '
        'btnAddListItem
        '
        Me.btnAddListItem.Location = New System.Drawing.Point(185, 18)
        Me.btnAddListItem.Name = "btnAddListItem"
        Me.btnAddListItem.Size = New System.Drawing.Size(102, 20)
        Me.btnAddListItem.TabIndex = 1
        Me.btnAddListItem.Text = "Add List Item"
        Me.btnAddListItem.UseVisualStyleBackColor = True
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvList.Location = New System.Drawing.Point(6, 115)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.RowHeadersWidth = 10
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.dgvList.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvList.Size = New System.Drawing.Size(281, 307)
        Me.dgvList.TabIndex = 0
        '
        'btnStop
        '
        Me.btnStop.Enabled = False
        Me.btnStop.Location = New System.Drawing.Point(317, 70)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(75, 20)
        Me.btnStop.TabIndex = 19
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'frmProjectExecution
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(814, 512)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.tabProjectTasks)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblNoProjectTasks)
        Me.Controls.Add(Me.dgvProjectTasks)
        Me.Controls.Add(Me.btnProjectTaskDone)
        Me.Controls.Add(Me.btnProjectTaskStart)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(350, 250)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmProjectExecution"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Project Execution"
        CType(Me.dgvProjectTasks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tabProjectTasks.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpNotes.ResumeLayout(False)
        Me.grpNotes.PerformLayout()
        CType(Me.dgvDiary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.grpLists.ResumeLayout(False)
        Me.grpLists.PerformLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnProjectTaskDone As System.Windows.Forms.Button
    Friend WithEvents btnProjectTaskStart As System.Windows.Forms.Button
    Friend WithEvents dgvProjectTasks As System.Windows.Forms.DataGridView
    Friend WithEvents lblNoProjectTasks As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents NewProjectTaskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabProjectTasks As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents grpNotes As System.Windows.Forms.GroupBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents dgvDiary As System.Windows.Forms.DataGridView
    Friend WithEvents lstDiaryID As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grpLists As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeleteListItem As System.Windows.Forms.Button
    Friend WithEvents btnEditListItem As System.Windows.Forms.Button
    Friend WithEvents txtListItem As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAddListItem As System.Windows.Forms.Button
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnPrintNotes As System.Windows.Forms.Button
    Friend WithEvents btnPrintList As System.Windows.Forms.Button
    Friend WithEvents PrintProjectTasksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
