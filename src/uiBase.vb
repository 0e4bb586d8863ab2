''' <summary>
''' Base form of the HR program's screens. The host sets DSN, the database connection string, before
''' the form shows; on load the form reads the settings, and its helpers fill combos and grids.
''' </summary>
Public Class uiBase

    Public Property DSN() As String

    Private Sub uiBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call New clsDataFiller(DSN).Fill(tbl_MstSetting, "gcMstSetting_Select", "", "")
    End Sub

    Public Function ComboFill(ByRef combobox As ComboBox, ByVal valuemember As String, ByVal displaymember As String, _
                             ByRef dt As DataTable, ByVal procedure As String, ByVal criteria As String, _
                             Optional ByVal channel_id As String = "") As Boolean
        dt = New DataTable
        Call New clsDataFiller(DSN).Fill(dt, procedure, criteria, channel_id)
        Return ComboLink(combobox, valuemember, displaymember, dt, False)
    End Function

    ''' <summary>
    ''' withOption puts an empty row, the "no choice" item, before the table's rows.
    ''' </summary>
    Public Function ComboLink(ByRef combobox As ComboBox, ByVal valuemember As String, ByVal displaymember As String, ByRef datatable As DataTable, ByVal withOption As Boolean) As Boolean
        If withOption Then
            datatable.Rows.InsertAt(datatable.NewRow(), 0)
        End If
        combobox.DataSource = datatable
        combobox.DisplayMember = displaymember
        combobox.ValueMember = valuemember
        Return True
    End Function

    ''' <summary>
    ''' The setting's value, or "" where there is none.
    ''' </summary>
    Public Function GetSetting(ByVal setting_id As String) As String
        Dim rows() As DataRow = tbl_MstSetting.Select("setting_id = '" & setting_id & "'")
        If rows.Length = 0 Then
            Return ""
        End If
        Return IsDbNull(rows(0)("setting_value"), "")
    End Function

    ''' <summary>
    ''' Serves text, combo and check box columns alike.
    ''' </summary>
    Public Function CreateDataGridViewColumn(ByVal col As DataGridViewColumn, ByVal name As String, ByVal headertext As String, _
                                   ByVal datapropertyname As String, Optional ByVal width As Integer = 100) As DataGridViewColumn
        col.Name = name
        col.HeaderText = headertext
        col.DataPropertyName = datapropertyname
        col.Width = width
        Return col
    End Function

    Public Function CreateDataGridViewComboBinding(ByRef objDgv As DataGridView, ByVal columnname As String, ByVal datavalue As String, _
                                              ByVal datamember As String, ByVal dt As DataTable) As Boolean
        Dim col As DataGridViewComboBoxColumn = objDgv.Columns(columnname)
        col.DataSource = dt
        col.ValueMember = datavalue
        col.DisplayMember = datamember
        Return True
    End Function

    ''' <summary>
    ''' The replacement where value is DBNull or Nothing, else the value.
    ''' </summary>
    Public Function IsDbNull(ByVal value As Object, ByVal replacement As Object) As Object
        If value Is Nothing OrElse TypeOf value Is DBNull Then
            Return replacement
        End If
        Return value
    End Function

End Class
