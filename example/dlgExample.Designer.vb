<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgExample
    Inherits HRDJAMSOSTEKRPTWS.dlgBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.dgvExample = New System.Windows.Forms.DataGridView()
        Me.btnOK = New System.Windows.Forms.Button()
        CType(Me.dgvExample, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Location = New System.Drawing.Point(12, 40)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(150, 21)
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.Location = New System.Drawing.Point(12, 12)
        Me.lblCompany.Name = "lblCompany"
        '
        'dgvExample
        '
        Me.dgvExample.Location = New System.Drawing.Point(12, 70)
        Me.dgvExample.Name = "dgvExample"
        Me.dgvExample.Size = New System.Drawing.Size(546, 290)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(483, 373)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        '
        'dlgExample
        '
        Me.Controls.Add(Me.cboMonth)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.dgvExample)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "dlgExample"
        Me.Text = "dlgExample"
        CType(Me.dgvExample, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents dgvExample As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
