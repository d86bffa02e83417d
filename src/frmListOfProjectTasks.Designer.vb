<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListOfProjectTasks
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListOfProjectTasks))
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.dsListOfProjectTasks = New MyMaelstrom.dsListOfProjectTasks
        Me.ProjectTasksBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ProjectTasksTableAdapter = New MyMaelstrom.dsListOfProjectTasksTableAdapters.ProjectTasksTableAdapter
        CType(Me.dsListOfProjectTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectTasksBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "DataSet1"
        ReportDataSource1.Value = Me.ProjectTasksBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "MyMaelstrom.rptListOfProjectTasks.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(620, 530)
        Me.ReportViewer1.TabIndex = 0
        '
        'dsListOfProjectTasks
        '
        Me.dsListOfProjectTasks.DataSetName = "dsListOfProjectTasks"
        Me.dsListOfProjectTasks.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ProjectTasksBindingSource
        '
        Me.ProjectTasksBindingSource.DataMember = "ProjectTasks"
        Me.ProjectTasksBindingSource.DataSource = Me.dsListOfProjectTasks
        '
        'ProjectTasksTableAdapter
        '
        Me.ProjectTasksTableAdapter.ClearBeforeFill = True
        '
        'frmListOfProjectTasks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 530)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmListOfProjectTasks"
        Me.Text = "Project Tasks"
        CType(Me.dsListOfProjectTasks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectTasksBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ProjectTasksBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dsListOfProjectTasks As MyMaelstrom.dsListOfProjectTasks
    Friend WithEvents ProjectTasksTableAdapter As MyMaelstrom.dsListOfProjectTasksTableAdapters.ProjectTasksTableAdapter
End Class
