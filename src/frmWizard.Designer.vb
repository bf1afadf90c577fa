<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizard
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
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.colModule = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUse = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.grdPinStatus = New System.Windows.Forms.DataGridView()
        Me.colPin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPinUsedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdResStatus = New System.Windows.Forms.DataGridView()
        Me.colResource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colResUsedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSave = New System.Windows.Forms.Button()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdPinStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdResStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colModule, Me.colUse})
        Me.grd.Location = New System.Drawing.Point(12, 12)
        Me.grd.Name = "grd"
        Me.grd.RowHeadersVisible = False
        Me.grd.Size = New System.Drawing.Size(230, 460)
        Me.grd.TabIndex = 0
        '
        'colModule
        '
        Me.colModule.HeaderText = "Module"
        Me.colModule.Name = "colModule"
        Me.colModule.ReadOnly = True
        Me.colModule.Width = 140
        '
        'colUse
        '
        Me.colUse.HeaderText = "Use"
        Me.colUse.Name = "colUse"
        Me.colUse.Width = 60
        '
        'grdPinStatus
        '
        Me.grdPinStatus.AllowUserToAddRows = False
        Me.grdPinStatus.AllowUserToDeleteRows = False
        Me.grdPinStatus.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPin, Me.colPinUsedBy})
        Me.grdPinStatus.Location = New System.Drawing.Point(254, 12)
        Me.grdPinStatus.Name = "grdPinStatus"
        Me.grdPinStatus.ReadOnly = True
        Me.grdPinStatus.RowHeadersVisible = False
        Me.grdPinStatus.Size = New System.Drawing.Size(260, 460)
        Me.grdPinStatus.TabIndex = 1
        '
        'colPin
        '
        Me.colPin.HeaderText = "Pin"
        Me.colPin.Name = "colPin"
        Me.colPin.Width = 60
        '
        'colPinUsedBy
        '
        Me.colPinUsedBy.HeaderText = "Used by"
        Me.colPinUsedBy.Name = "colPinUsedBy"
        Me.colPinUsedBy.Width = 180
        '
        'grdResStatus
        '
        Me.grdResStatus.AllowUserToAddRows = False
        Me.grdResStatus.AllowUserToDeleteRows = False
        Me.grdResStatus.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colResource, Me.colResUsedBy})
        Me.grdResStatus.Location = New System.Drawing.Point(526, 12)
        Me.grdResStatus.Name = "grdResStatus"
        Me.grdResStatus.ReadOnly = True
        Me.grdResStatus.RowHeadersVisible = False
        Me.grdResStatus.Size = New System.Drawing.Size(300, 460)
        Me.grdResStatus.TabIndex = 2
        '
        'colResource
        '
        Me.colResource.HeaderText = "Resource"
        Me.colResource.Name = "colResource"
        Me.colResource.Width = 110
        '
        'colResUsedBy
        '
        Me.colResUsedBy.HeaderText = "Used by"
        Me.colResUsedBy.Name = "colResUsedBy"
        Me.colResUsedBy.Width = 170
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(726, 482)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 28)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'frmWizard
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(838, 520)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.grdPinStatus)
        Me.Controls.Add(Me.grdResStatus)
        Me.Controls.Add(Me.btnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWizard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Rhino Configuration"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdPinStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdResStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents colModule As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUse As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents grdPinStatus As System.Windows.Forms.DataGridView
    Friend WithEvents colPin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPinUsedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdResStatus As System.Windows.Forms.DataGridView
    Friend WithEvents colResource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colResUsedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
