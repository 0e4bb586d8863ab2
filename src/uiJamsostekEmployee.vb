' Builds the Jamsostek employee report. On load, the form fills the start and end month combos
' from cached general data and builds a year list. RetrieveReport fetches payroll rows on a
' background thread, maps each row into a clsJamsostek object and sets the title and period report
' parameters. The worker and finish flags are shared with the fetch thread through ReceiveThread
' and ReceiveThreadByte, and are reset after each wait so the next call starts clean.
Imports System.Threading

Public Class uiJamsostekEmployee
    Dim wsDataset As New wsSlipGaji.wsSlipGaji02
    Public dataset As DataSet
    Private mdataset As DataSet
    ''' <summary>
    ''' worker must be True and finish must be False before a fetch, because RetrieveReport's wait
    ''' loop reads both flags.
    ''' </summary>
    Public worker As Boolean = True
    Public finish As Boolean = False

    Private criteria As String
    Private procedure As String
    Private WithEvents fLoadingIndicator As New frmLoading

    Public Overrides Function RetrieveReport() As ArrayList
        Dim ary As New ArrayList
        Dim mdatasetthread As New DataSet
        Dim dv As DataView
        Dim clschild As HRDJAMSOSTEKRPTWS.DataSource.clsJamsostek
        Dim strFilter As String
        Dim intindex As Integer
        Dim rptparam As Microsoft.Reporting.WinForms.ReportParameter
        Dim rptparam2 As Microsoft.Reporting.WinForms.ReportParameter
        Dim dtDataSource As New DataTable
        strFilter = ""

        fLoadingIndicator.Show()
        fLoadingIndicator.SetMessage("")
        fLoadingIndicator.Refresh()

        Try
            Try
                If Not dataset Is Nothing Then
                    dataset.Clear()
                End If

                ' The thread receives the selected month codes, the year text, the channel, the
                ' proxy settings, the credentials and this form.
                Dim thread As New clsThread_OpenRowJamsostek(mdatasetthread, wsDataset.Url, Me, obj_start_bulan.SelectedValue, obj_end_bulan.SelectedValue, obj_tahun.Text, _CHANNEL, 0, proxy, proxyip, proxyport, UserNameweb, UserPassword)
                Dim tt As New Threading.Thread(AddressOf thread.RetrieveReport)
                tt.IsBackground = True
                tt.Start()
                ' DoEvents keeps the form and loading indicator responsive while polling. The loop
                ' ends once finish is True, or at once if a Receive method sets worker to False.
                While worker = True
                    Application.DoEvents()
                    If finish = True Then
                        worker = False
                    End If
                End While
                'reset worker to true   
                worker = True
                finish = False
                ' Failure is only checked after the wait, so it is reached only when the flags
                ' have ended the loop.
                If Not thread.Failure Is Nothing Then Throw thread.Failure

                ' If no DataSet arrived, dtDataSource stays an empty table, the loop runs zero
                ' times and an empty list is returned.
                If Not mdataset Is Nothing Then
                    dtDataSource = mdataset.Tables(0)
                End If
                dtDataSource.DefaultView.RowFilter = strFilter

            Catch ex As Exception
                ' Any error, including the thread's Failure, is raised again as a new Exception
                ' carrying only the original message.
                Throw New Exception(ex.Message)
            Finally

            End Try
            dv = dtDataSource.DefaultView
            For intindex = 0 To dv.Count - 1
                clschild = New HRDJAMSOSTEKRPTWS.DataSource.clsJamsostek

                With clschild
                    .employee_id = IsDbNull(dv(intindex)("employee_id"), "")
                    .employee_name = IsDbNull(dv(intindex)("employee_name"), "")
                    .jamsostek_amount = IsDbNull(dv(intindex)("payrollhistory_amount"), 0)
                    .month = MonthName(IsDbNull(dv(intindex)("payroll_month"), 0), False)
                    .component_name = IsDbNull(dv(intindex)("component_name"), "")
                    .department_name = IsDbNull(dv(intindex)("department_name"), "")
                    .unit_name = IsDbNull(dv(intindex)("unit_name"), "")
                    .position_name = IsDbNull(dv(intindex)("position_name"), "")

                End With
                ary.Add(clschild)
            Next
            rptparam = New Microsoft.Reporting.WinForms.ReportParameter("ReportTitle", "LAPORAN DATA JAMSOSTEK")
            ' The period uses the combos' display text, giving a result shaped like "start to end
            ' year".
            rptparam2 = New Microsoft.Reporting.WinForms.ReportParameter("periode", obj_start_bulan.Text & " to " & obj_end_bulan.Text & " " & obj_tahun.Text)
            objReportViewer.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter() {rptparam, rptparam2})

        Finally
            ' Hiding the indicator in Finally closes it on both success and failure.
            fLoadingIndicator.Hide()
        End Try
        Return ary
    End Function
    ''' <summary>
    ''' Stores into mdataset, which RetrieveReport reads. ReceiveThreadByte stores into the public
    ''' dataset instead.
    ''' </summary>
    Public Sub ReceiveThread(ByVal mds As DataSet, ByVal mfinish As Boolean, ByVal mworker As Boolean)
        mdataset = mds
        finish = mfinish
        worker = mworker
    End Sub
    Public Sub ReceiveThreadByte(ByVal mds As DataSet, ByVal mfinish As Boolean, ByVal mworker As Boolean)
        dataset = mds
        finish = mfinish
        worker = mworker
    End Sub
    Dim tbl_MstStartMonth As DataTable
    Dim tbl_MstEndMonth As DataTable

    Private Sub uiJamsostekEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim intyear As Integer
        rptRdlcName = "HRDJAMSOSTEKRPTWS.rptJamsostekEmployee.rdlc"
        DataSourceName = "HRDJAMSOSTEKRPTWS_DataSource_clsJamsostek"
        wsDataset.Url = ServiceUrl

        DataFillFromCache(tbl_MstStartMonth, "gcMstGeneral_Select", "general_type = 'Month_name'")
        ComboLink(obj_start_bulan, "general_code", "general_name", tbl_MstStartMonth, True)


        DataFillFromCache(tbl_MstEndMonth, "gcMstGeneral_Select", "general_type = 'Month_name'")
        ComboLink(obj_end_bulan, "general_code", "general_name", tbl_MstEndMonth, True)

        obj_tahun.Items.Clear()
        ' The list runs from 2010 through next year, so in 2024 it holds 2010 to 2025, which is 16
        ' entries.
        For intyear = 2010 To Date.Now.Year + 1
            obj_tahun.Items.Add(intyear)
        Next
    End Sub


End Class
