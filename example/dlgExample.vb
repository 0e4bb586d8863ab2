''' <summary>
''' A short dialog on dlgBase: its helpers fill the month combo and lay out the grid through the
''' uiBase form that opens it, and OK returns the chosen month's value.
''' </summary>
Public Class dlgExample

    Private tbl_Month As DataTable

    Private Sub dlgExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ComboFill(cboMonth, "general_code", "general_name", tbl_Month, "gcMstGeneral_Select", "general_type = 'Month_name'")
        lblCompany.Text = getSetting("company_name")
        dgvExample.Columns.Add(CreateDataGridViewColumn(New DataGridViewTextBoxColumn, "employee_name", "Employee", "employee_name", 200))
        dgvExample.Columns.Add(CreateDataGridViewColumn(New DataGridViewComboBoxColumn, "month", "Month", "month"))
        dgvExample.Columns.Add(CreateDataGridViewColumn(New DataGridViewCheckBoxColumn, "paid", "Paid", "paid", 50))
        CreateDataGridViewComboBinding(dgvExample, "month", "general_code", "general_name", tbl_Month)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        myRetObj = cboMonth.SelectedValue
        Me.Close()
    End Sub

End Class
