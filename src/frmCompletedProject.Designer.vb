<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompletedProject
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompletedProject))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvProjectTasks = New System.Windows.Forms.DataGridView()
        Me.tabProjectTasks = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grpNotes = New System.Windows.Forms.GroupBox()
        Me.btnPrintNotes = New System.Windows.Forms.Button()
        Me.dgvDiary = New System.Windows.Forms.DataGridView()
        Me.lstDiaryID = New System.Windows.Forms.ListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grpLists = New System.Windows.Forms.GroupBox()
        Me.btnPrintList = New System.Windows.Forms.Button()
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.lblNoProjectTasks = New System.Windows.Forms.Label()
        Me.btnPrintListOfTasks = New System.Windows.Forms.Button()
        CType(Me.dgvProjectTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabProjectTasks.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpNotes.SuspendLayout()
        CType(Me.dgvDiary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.grpLists.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Maroon
        Me.lblTitle.Location = New System.Drawing.Point(12, 20)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(475, 23)
        Me.lblTitle.TabIndex = 15
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(12, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 15)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Project Tasks"
        '
        'dgvProjectTasks
        '
        Me.dgvProjectTasks.AllowUserToAddRows = False
        Me.dgvProjectTasks.AllowUserToResizeColumns = False
        Me.dgvProjectTasks.AllowUserToResizeRows = False
        Me.dgvProjectTasks.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvProjectTasks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProjectTasks.Location = New System.Drawing.Point(12, 75)
        Me.dgvProjectTasks.Name = "dgvProjectTasks"
        Me.dgvProjectTasks.ReadOnly = True
        Me.dgvProjectTasks.Size = New System.Drawing.Size(590, 409)
        Me.dgvProjectTasks.TabIndex = 17
        '
        'tabProjectTasks
        '
        Me.tabProjectTasks.Controls.Add(Me.TabPage1)
        Me.tabProjectTasks.Controls.Add(Me.TabPage2)
        Me.tabProjectTasks.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabProjectTasks.Location = New System.Drawing.Point(608, 20)
        Me.tabProjectTasks.Name = "tabProjectTasks"
        Me.tabProjectTasks.SelectedIndex = 0
        Me.tabProjectTasks.Size = New System.Drawing.Size(316, 468)
        Me.tabProjectTasks.TabIndex = 19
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
        Me.grpNotes.Controls.Add(Me.dgvDiary)
        Me.grpNotes.Controls.Add(Me.lstDiaryID)
        Me.grpNotes.Location = New System.Drawing.Point(7, 8)
        Me.grpNotes.Name = "grpNotes"
        Me.grpNotes.Size = New System.Drawing.Size(293, 428)
        Me.grpNotes.TabIndex = 17
        Me.grpNotes.TabStop = False
        Me.grpNotes.Text = "Task Notes"
        '
        'btnPrintNotes
        '
        Me.btnPrintNotes.Location = New System.Drawing.Point(185, 18)
        Me.btnPrintNotes.Name = "btnPrintNotes"
        Me.btnPrintNotes.Size = New System.Drawing.Size(102, 20)
        Me.btnPrintNotes.TabIndex = 38
        Me.btnPrintNotes.Text = "Print Notes"
        Me.btnPrintNotes.UseVisualStyleBackColor = True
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
        Me.dgvDiary.Location = New System.Drawing.Point(6, 41)
        Me.dgvDiary.Name = "dgvDiary"
        Me.dgvDiary.ReadOnly = True
        Me.dgvDiary.RowHeadersWidth = 10
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.dgvDiary.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDiary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvDiary.Size = New System.Drawing.Size(281, 381)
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
        Me.btnPrintList.Location = New System.Drawing.Point(185, 18)
        Me.btnPrintList.Name = "btnPrintList"
        Me.btnPrintList.Size = New System.Drawing.Size(102, 20)
        Me.btnPrintList.TabIndex = 39
        Me.btnPrintList.Text = "Print List"
        Me.btnPrintList.UseVisualStyleBackColor = True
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
        Me.dgvList.Location = New System.Drawing.Point(6, 41)
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.RowHeadersWidth = 10
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.dgvList.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvList.Size = New System.Drawing.Size(281, 381)
        Me.dgvList.TabIndex = 0
        '
        'lblNoProjectTasks
        '
        Me.lblNoProjectTasks.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblNoProjectTasks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoProjectTasks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNoProjectTasks.Location = New System.Drawing.Point(13, 210)
        Me.lblNoProjectTasks.Name = "lblNoProjectTasks"
        Me.lblNoProjectTasks.Size = New System.Drawing.Size(589, 20)
        Me.lblNoProjectTasks.TabIndex = 20
        Me.lblNoProjectTasks.Text = "There are no project tasks"
        Me.lblNoProjectTasks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNoProjectTasks.Visible = False
        '
        'btnPrintListOfTasks
        '
        Me.btnPrintListOfTasks.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintListOfTasks.Location = New System.Drawing.Point(459, 52)
        Me.btnPrintListOfTasks.Name = "btnPrintListOfTasks"
        Me.btnPrintListOfTasks.Size = New System.Drawing.Size(143, 20)
        Me.btnPrintListOfTasks.TabIndex = 21
        Me.btnPrintListOfTasks.Text = "Print Project Tasks"
        Me.btnPrintListOfTasks.UseVisualStyleBackColor = True
        '
        'frmCompletedProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(933, 492)
        Me.Controls.Add(Me.btnPrintListOfTasks)
        Me.Controls.Add(Me.lblNoProjectTasks)
        Me.Controls.Add(Me.tabProjectTasks)
        Me.Controls.Add(Me.dgvProjectTasks)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCompletedProject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Completed Project"
        CType(Me.dgvProjectTasks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabProjectTasks.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpNotes.ResumeLayout(False)
        CType(Me.dgvDiary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.grpLists.ResumeLayout(False)
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvProjectTasks As System.Windows.Forms.DataGridView
    Friend WithEvents tabProjectTasks As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents grpNotes As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrintNotes As System.Windows.Forms.Button
    Friend WithEvents dgvDiary As System.Windows.Forms.DataGridView
    Friend WithEvents lstDiaryID As System.Windows.Forms.ListBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grpLists As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrintList As System.Windows.Forms.Button
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents lblNoProjectTasks As System.Windows.Forms.Label
    Friend WithEvents btnPrintListOfTasks As System.Windows.Forms.Button
End Class
