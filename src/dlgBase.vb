''' <summary>
''' Base for modal dialogs that take their data services from the form that opens them. OpenDialog
''' records the channel id, takes the owner as the parent uiBase, copies its DSN, shows the dialog
''' modally and returns whatever the dialog left in myRetObj. The combo, setting and grid-column
''' helpers only forward their arguments through the late-bound frmUI property to that parent. They
''' can therefore work only after OpenDialog has set frmUI.
''' </summary>
Public Class dlgBase

#Region "Property"

    Private mDSN As String
    Public ReadOnly Property DSN() As String
        Get
            Return mDSN
        End Get
    End Property

    Private mDataFiller As clsDataFiller

    'API
    Private mChannel_id As String
    ''' <summary>
    ''' OpenDialog returns this after ShowDialog comes back; it stays Nothing unless code that runs
    ''' while the dialog is open assigns it.
    ''' </summary>
    Public myRetObj As Object
    Private mFrmUi As uiBase
    ''' <summary>
    ''' Declared as Object, so calls made through it are late-bound. The setter stores into a uiBase
    ''' field, however, so only a uiBase instance can be assigned.
    ''' </summary>
    Public Property frmUI() As Object
        Get
            Return mFrmUi
        End Get
        Set(ByVal Value As Object)
            mFrmUi = Value
        End Set
    End Property

    Public frmOwner As Object

#End Region

#Region " OpenModal "

    Public Function OpenDialog(ByVal owner As IWin32Window, ByVal ui As Object, ByVal channel_id As String) As Object

        Me.mChannel_id = channel_id
        ' The owner must be a uiBase or this assignment throws. It also has to be set before DSN is read
        ' on the next line.
        Me.frmUI = owner
        mDSN = mFrmUi.DSN

        ' Blocks until the dialog closes, so myRetObj is read only afterwards and reflects
        ' whatever the dialog set before closing.
        Me.ShowDialog(owner)

        Return Me.myRetObj

    End Function

#End Region


#Region " ComboFill "

    Public Function ComboFill(ByRef combobox As ComboBox, ByVal valuemember As String, ByVal displaymember As String, _
                             ByRef dt As DataTable, ByVal procedure As String, ByVal criteria As String, _
                             Optional ByVal channel_id As String = "") As Boolean
        Return frmUI.ComboFill(combobox, valuemember, displaymember, dt, procedure, criteria, channel_id)
    End Function

#End Region

#Region " Combo Link "
    Public Function ComboLink(ByRef combobox As ComboBox, ByVal valuemember As String, ByVal displaymember As String, ByRef datatable As DataTable, ByVal withOption As Boolean) As Boolean
        Return frmUI.ComboLink(combobox, valuemember, displaymember, datatable, withOption)
    End Function
#End Region

#Region " GetSetting "
    Public Function getSetting(ByVal setting_id As String) As String
        Return frmUI.GetSetting(setting_id)
    End Function
#End Region


    ''' <summary>
    ''' The three overloads differ only in column type. Each returns whatever column the parent
    ''' produces for the given name, header text, bound property and width, which defaults to 100.
    ''' </summary>
    Public Function CreateDataGridViewColumn(ByVal col As DataGridViewTextBoxColumn, ByVal name As String, ByVal headertext As String, _
                                   ByVal datapropertyname As String, Optional ByVal width As Integer = 100) As DataGridViewTextBoxColumn
        Return frmUI.CreateDataGridViewColumn(col, name, headertext, datapropertyname, width)
    End Function

    Public Function CreateDataGridViewColumn(ByVal col As DataGridViewComboBoxColumn, ByVal name As String, ByVal headertext As String, _
                                   ByVal datapropertyname As String, Optional ByVal width As Integer = 100) As DataGridViewComboBoxColumn
        Return frmUI.CreateDataGridViewColumn(col, name, headertext, datapropertyname, width)
    End Function

    Public Function CreateDataGridViewColumn(ByVal col As DataGridViewCheckBoxColumn, ByVal name As String, ByVal headertext As String, _
                                ByVal datapropertyname As String, Optional ByVal width As Integer = 100) As DataGridViewCheckBoxColumn
        Return frmUI.CreateDataGridViewColumn(col, name, headertext, datapropertyname, width)
    End Function


    Public Function CreateDataGridViewComboBinding(ByRef objDgv As DataGridView, ByVal columnname As String, ByVal datavalue As String, _
                                              ByVal datamember As String, ByVal dt As DataTable) As Boolean
        ' Any result from the parent call is ignored, so this method reports True every time
        ' unless the call throws.
        frmUI.CreateDataGridViewComboBinding(objDgv, columnname, datavalue, datamember, dt)
        Return True
    End Function

    Private Sub dlgBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
