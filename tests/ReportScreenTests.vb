' Runs against the database and payroll service stand-ins that setup.sh starts.
Public Class ReportScreenTests

    Const Dsn As String = "Driver={MariaDB Unicode};Server=127.0.0.1;Database=hrd;User=hrd;Password=hrd"
    ''' <summary>
    ''' Port 8731 must match the listener prefix given to the payroll stub, which does not check the
    ''' path.
    ''' </summary>
    Const ServiceUrl As String = "http://127.0.0.1:8731/wsSlipGaji02.asmx"

    ''' <summary>
    ''' Looks only among the parent's direct children, so a control nested in a panel comes back as
    ''' Nothing.
    ''' </summary>
    Private Shared Function Child(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls(name), T)
    End Function

    ''' <summary>
    ''' Show raises Load, so the combos are filled before months 1 to 3 and year 2015 are picked for
    ''' channel 01.
    ''' </summary>
    Private Shared Function ReportScreen(ByVal url As String) As uiJamsostekEmployee
        Dim ui As New uiJamsostekEmployee With {.DSN = Dsn, .ServiceUrl = url, ._CHANNEL = "01"}
        ui.Show()
        Child(Of ComboBox)(ui, "obj_start_bulan").SelectedValue = "1"
        Child(Of ComboBox)(ui, "obj_end_bulan").SelectedValue = "3"
        Child(Of ComboBox)(ui, "obj_tahun").Text = "2015"
        Return ui
    End Function

    <Fact>
    Public Sub ReportScreenLoadsMonthsFromTheDatabaseAndTheYears()
        Using ui As New uiJamsostekEmployee With {.DSN = Dsn, .ServiceUrl = ServiceUrl}
            ui.Show()
            For Each name As String In {"obj_start_bulan", "obj_end_bulan"}
                Dim months As ComboBox = Child(Of ComboBox)(ui, name)
                ' Twelve months from gcMstGeneral_Select plus one leading item, so January sits at
                ' index 1 and December at 12.
                Assert.Equal(13, months.Items.Count)
                Assert.Equal("January", months.GetItemText(months.Items(1)))
                Assert.Equal("December", months.GetItemText(months.Items(12)))
            Next
            Dim years As ComboBox = Child(Of ComboBox)(ui, "obj_tahun")
            ' Range(2010, Now.Year - 2008) runs from 2010 to one year past the current year.
            Assert.Equal(Enumerable.Range(2010, Date.Now.Year - 2008).ToArray(), years.Items.Cast(Of Integer)().ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DataFillFromCacheReadsTheDatabaseOnceAndFiltersByCriteria()
        Using rpt As New uiRptBase With {.DSN = Dsn}
            Dim dt As DataTable = Nothing
            rpt.DataFillFromCache(dt, "gcMstGeneral_Select", "general_type = 'Month_name'")
            Assert.Equal(12, dt.Rows.Count)
            ' No driver can open this DSN, so the next call works only because the procedure's
            ' whole result is already in mCache.
            rpt.DSN = "Driver={no such driver}"
            rpt.DataFillFromCache(dt, "gcMstGeneral_Select", "general_type = 'Religion'")
            ' The same cached table with new RowFilter criteria gives only the Religion rows.
            Assert.Equal({"Islam", "Kristen"}, dt.Rows.Cast(Of DataRow)().Select(Function(r) r("general_name")).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ComboLinkPutsAnEmptyItemFirstOnlyWithOption()
        Using ui As New uiBase
            For Each withOption As Boolean In {True, False}
                Dim dt As New DataTable
                dt.Columns.Add("code")
                dt.Columns.Add("name")
                dt.Rows.Add("1", "January")
                Dim combo As New ComboBox
                ui.Controls.Add(combo)
                Assert.True(ui.ComboLink(combo, "code", "name", dt, withOption))
                ' With the option, a blank row is inserted at index 0 of the same table, so the
                ' count grows from 1 to 2 and the first item's text is empty.
                Assert.Equal(If(withOption, 2, 1), combo.Items.Count)
                Assert.Equal(If(withOption, "", "January"), combo.GetItemText(combo.Items(0)))
                Assert.Equal("1", CType(combo.Items(combo.Items.Count - 1), DataRowView)("code"))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GetSettingReadsTheSettingsLoadedWithTheForm()
        Using ui As New uiBase With {.DSN = Dsn}
            ui.Show()
            ' Show runs uiBase_Load, which fills tbl_MstSetting; GetSetting only reads that table
            ' and gives "" for an absent id.
            Assert.Equal("PT Sejahtera Abadi", ui.GetSetting("company_name"))
            Assert.Equal("", ui.GetSetting("no_such_setting"))
        End Using
    End Sub

    <Fact>
    Public Sub PreviewShowsTheChannelsRowsOfTheChosenMonths()
        Using ui As uiJamsostekEmployee = ReportScreen(ServiceUrl)
            Child(Of Button)(ui, "btnPreview").PerformClick()
            Dim viewer As Control = ui.Controls("objReportViewer")
            Assert.Equal("LAPORAN DATA JAMSOSTEK" & vbNewLine & "January to March 2015", viewer.Controls.OfType(Of Label)().Single().Text)
            Dim rows As IEnumerable(Of DataGridViewRow) = viewer.Controls.OfType(Of DataGridView)().Single().Rows.Cast(Of DataGridViewRow)()
            Assert.Equal(18, rows.Count())
            Assert.Equal({"January", "February", "March"}, rows.Select(Function(r) r.Cells("month").Value).Distinct().ToArray())
            ' The ids are sorted because the stub orders rows by month before employee.
            Assert.Equal({"E001", "E002"}, rows.Select(Function(r) r.Cells("employee_id").Value).Distinct().OrderBy(Function(id) id).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub RetrieveReportRaisesTheErrorWhenTheServiceIsDown()
        Using ui As uiJamsostekEmployee = ReportScreen("http://127.0.0.1:1/wsSlipGaji02.asmx")
            ' Nothing listens on port 1, so the service call fails, and RetrieveReport is expected
            ' to raise rather than return empty rows.
            Assert.ThrowsAny(Of Exception)(Function() ui.RetrieveReport())
        End Using
    End Sub

    <Fact>
    Public Sub DialogHelpersReachTheOwningForm()
        Using owner As New uiBase With {.DSN = Dsn}, dlg As New Example.dlgExample
            owner.Show()
            ' Runs once the modal dialog shows: it picks month 3 and presses OK, whose handler
            ' stores the selected value in myRetObj and closes the dialog.
            AddHandler dlg.Shown, Sub()
                                      Child(Of ComboBox)(dlg, "cboMonth").SelectedValue = "3"
                                      Child(Of Button)(dlg, "btnOK").PerformClick()
                                  End Sub
            Assert.Equal("3", dlg.OpenDialog(owner, Nothing, "01"))
            ' The dialog's helpers in dlgExample_Load reached the owner's database through this
            ' DSN.
            Assert.Equal(Dsn, dlg.DSN)
            Assert.Equal("PT Sejahtera Abadi", Child(Of Label)(dlg, "lblCompany").Text)
            Dim columns As DataGridViewColumnCollection = Child(Of DataGridView)(dlg, "dgvExample").Columns
            Assert.Equal({"Employee", "Month", "Paid"}, columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray())
            ' The month column got no width, so the default of 100 from CreateDataGridViewColumn
            ' applies.
            Assert.Equal({200, 100, 50}, columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Width).ToArray())
            Assert.Equal({GetType(DataGridViewTextBoxColumn), GetType(DataGridViewComboBoxColumn), GetType(DataGridViewCheckBoxColumn)}, columns.Cast(Of Object)().Select(Function(c) c.GetType()).ToArray())
            Assert.Equal(12, CType(CType(columns("month"), DataGridViewComboBoxColumn).DataSource, DataTable).Rows.Count)
            Dim dt As New DataTable
            dt.Columns.Add("code")
            Assert.True(dlg.ComboLink(New ComboBox, "code", "code", dt, True))
            ' ComboLink inserts into the caller's own table, so dt now holds the blank row.
            Assert.Equal(1, dt.Rows.Count)
        End Using
    End Sub

End Class
