''' <summary>
''' Calls the payroll service's OpenRowJamsostek on a worker thread and hands the result to the form,
''' Nothing when the call failed, with the error in Failure. It always ends with finish set, so the
''' form's wait loop ends.
''' </summary>
Public Class clsThread_OpenRowJamsostek

    Private mDataset As DataSet
    Private mUrl As String
    Private mForm As uiJamsostekEmployee
    Private mStartMonth As String
    Private mEndMonth As String
    Private mYear As String
    Private mChannel As String
    Private mFlag As Integer
    Private mProxy As Boolean
    Private mProxyIp As String
    Private mProxyPort As Integer
    Private mUserName As String
    Private mPassword As String
    Public Failure As Exception

    Public Sub New(ByVal ds As DataSet, ByVal url As String, ByVal form As uiJamsostekEmployee, ByVal start_month As String, ByVal end_month As String, _
                   ByVal year As String, ByVal channel_id As String, ByVal flag As Integer, ByVal proxy As Boolean, ByVal proxyip As String, _
                   ByVal proxyport As Integer, ByVal username As String, ByVal password As String)
        mDataset = ds
        mUrl = url
        mForm = form
        mStartMonth = start_month
        mEndMonth = end_month
        mYear = year
        mChannel = channel_id
        mFlag = flag
        mProxy = proxy
        mProxyIp = proxyip
        mProxyPort = proxyport
        mUserName = username
        mPassword = password
    End Sub

    Public Sub RetrieveReport()
        Try
            Dim ws As New wsSlipGaji.wsSlipGaji02
            ws.Url = mUrl
            If mProxy Then
                ws.Proxy = New Net.WebProxy(mProxyIp, mProxyPort)
            End If
            ws.Credentials = New Net.NetworkCredential(mUserName, mPassword)
            mDataset = ws.OpenRowJamsostek(mChannel, mStartMonth, mEndMonth, mYear, mFlag)
        Catch ex As Exception
            mDataset = Nothing
            Failure = ex
        Finally
            mForm.ReceiveThread(mDataset, True, False)
        End Try
    End Sub

End Class
