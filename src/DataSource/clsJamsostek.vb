' Holds one employee record as plain properties: identity, department, unit and position names, a
' component name and amount, a period as month and year, and entry and end dates. Every setter
' compares the incoming value with the stored one and exits without writing when they are equal,
' so assigning the same value again changes nothing. No member parses, validates or reformats
' anything; each getter returns exactly what was last stored, or the type's default if nothing
' was.
Namespace DataSource

Public Class clsJamsostek

#Region "Property"

    ''' <summary>
    ''' Starts as Nothing. VB's string = treats Nothing and "" as equal, so setting "" on a fresh
    ''' instance takes the early exit and the getter still returns Nothing rather than an empty
    ''' string; the same holds for every string property here.
    ''' </summary>
    Private m_employee_id As String
    Public Property employee_id() As String
        Get
            Return m_employee_id
        End Get
        Set(ByVal Value As String)
            If m_employee_id = Value Then
                Exit Property
            End If

            m_employee_id = Value
        End Set
    End Property

    Private m_employee_name As String
    Public Property employee_name() As String
        Get
            Return m_employee_name
        End Get
        Set(ByVal Value As String)
            If m_employee_name = Value Then
                Exit Property
            End If

            m_employee_name = Value
        End Set
    End Property

    ''' <summary>
    ''' Decimal defaults to 0, so assigning 0 to a new instance takes the early exit; the amount is
    ''' kept exactly as given, with no rounding and no check on its sign.
    ''' </summary>
    Private m_jamsostek_amount As Decimal
    Public Property jamsostek_amount() As Decimal
        Get
            Return m_jamsostek_amount
        End Get
        Set(ByVal Value As Decimal)
            If m_jamsostek_amount = Value Then
                Exit Property
            End If

            m_jamsostek_amount = Value
        End Set
    End Property

    ''' <summary>
    ''' Month and year are stored as text with no conversion, so values such as "3" and "03" count
    ''' as different and both are accepted.
    ''' </summary>
    Private m_month As String
    Public Property month() As String
        Get
            Return m_month
        End Get
        Set(ByVal Value As String)
            If m_month = Value Then
                Exit Property
            End If

            m_month = Value
        End Set
    End Property

    Private m_year As String
    Public Property year() As String
        Get
            Return m_year
        End Get
        Set(ByVal Value As String)
            If m_year = Value Then
                Exit Property
            End If

            m_year = Value
        End Set
    End Property

    Private m_component_name As String
    Public Property component_name() As String
        Get
            Return m_component_name
        End Get
        Set(ByVal Value As String)
            If m_component_name = Value Then
                Exit Property
            End If

            m_component_name = Value
        End Set
    End Property

    ''' <summary>
    ''' Both dates are held as strings without parsing, so an empty or malformed date is stored as
    ''' is, in whatever format the caller supplied.
    ''' </summary>
    Private m_entrydate As String
    Public Property entrydate() As String
        Get
            Return m_entrydate
        End Get
        Set(ByVal Value As String)
            If m_entrydate = Value Then
                Exit Property
            End If

            m_entrydate = Value
        End Set
    End Property

    Private m_enddate As String
    Public Property enddate() As String
        Get
            Return m_enddate
        End Get
        Set(ByVal Value As String)
            If m_enddate = Value Then
                Exit Property
            End If

            m_enddate = Value
        End Set
    End Property

    Private m_department_name As String
    Public Property department_name() As String
        Get
            Return m_department_name
        End Get
        Set(ByVal Value As String)
            If m_department_name = Value Then
                Exit Property
            End If

            m_department_name = Value
        End Set
    End Property

    Private m_unit_name As String
    Public Property unit_name() As String
        Get
            Return m_unit_name
        End Get
        Set(ByVal Value As String)
            If m_unit_name = Value Then
                Exit Property
            End If

            m_unit_name = Value
        End Set
    End Property

    Private m_position_name As String
    Public Property position_name() As String
        Get
            Return m_position_name
        End Get
        Set(ByVal Value As String)
            If m_position_name = Value Then
                Exit Property
            End If

            m_position_name = Value
        End Set
    End Property


#End Region

End Class
End Namespace
