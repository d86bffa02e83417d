<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompletedGenTasks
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
        Me.components = New System.ComponentModel.Container
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompletedGenTasks))
        Me.rvCompletedGenTasks = New Microsoft.Reporting.WinForms.ReportViewer
        Me.dsCompletedGenTasks = New MyMaelstrom.dsCompletedGenTasks
        Me.TaskExecutionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TaskExecutionTableAdapter = New MyMaelstrom.dsCompletedGenTasksTableAdapters.TaskExecutionTableAdapter
        CType(Me.dsCompletedGenTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TaskExecutionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rvCompletedGenTasks
        '
        Me.rvCompletedGenTasks.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "DataSet1"
        ReportDataSource1.Value = Me.TaskExecutionBindingSource
        Me.rvCompletedGenTasks.LocalReport.DataSources.Add(ReportDataSource1)
        Me.rvCompletedGenTasks.LocalReport.ReportEmbeddedResource = "MyMaelstrom.rptCompletedGenTasks.rdlc"
        Me.rvCompletedGenTasks.Location = New System.Drawing.Point(0, 0)
        Me.rvCompletedGenTasks.Name = "rvCompletedGenTasks"
        Me.rvCompletedGenTasks.Size = New System.Drawing.Size(620, 492)
        Me.rvCompletedGenTasks.TabIndex = 0
        '
        'dsCompletedGenTasks
        '
        Me.dsCompletedGenTasks.DataSetName = "dsCompletedGenTasks"
        Me.dsCompletedGenTasks.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TaskExecutionBindingSource
        '
        Me.TaskExecutionBindingSource.DataMember = "TaskExecution"
        Me.TaskExecutionBindingSource.DataSource = Me.dsCompletedGenTasks
        '
        'TaskExecutionTableAdapter
        '
        Me.TaskExecutionTableAdapter.ClearBeforeFill = True
        '
        'frmCompletedGenTasks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 492)
        Me.Controls.Add(Me.rvCompletedGenTasks)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCompletedGenTasks"
        Me.Text = "Completed General Tasks"
        CType(Me.dsCompletedGenTasks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TaskExecutionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rvCompletedGenTasks As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents TaskExecutionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dsCompletedGenTasks As MyMaelstrom.dsCompletedGenTasks
    Friend WithEvents TaskExecutionTableAdapter As MyMaelstrom.dsCompletedGenTasksTableAdapters.TaskExecutionTableAdapter
End Class
