''' <summary>
''' Serializable settings record holding a window-topmost flag, five sound strings, four check times
''' and NTP connection settings (address, port and an HTTP string). Each public property reads or
''' writes exactly one private field or array slot, with no validation or side effects. Because the
''' class is marked Serializable, the private fields, including the two arrays, are what a formatter
''' stores and restores. Values never assigned keep their type defaults: Nothing for strings,
''' DateTime.MinValue for times and 0 for the port.
''' </summary>
<Serializable()>
Public Class configData
    Private _topmost As Boolean
    ''' <summary>
    ''' Sound1 through Sound5 map in order onto indexes 0 through 4 of this array.
    ''' </summary>
    Private _sound(5) As String
    ''' <summary>
    ''' ChkTime1 through ChkTime4 map in order onto indexes 0 through 3 of this array.
    ''' </summary>
    Private _chktime(4) As DateTime
    'NTP用
    Private _ntp_address As String
    ''' <summary>
    ''' Stays 0 until assigned, since nothing here supplies a default port.
    ''' </summary>
    Private _ntp_port As Integer
    Private _ntp_http As String

    Public Property TopMost() As Boolean
        Get
            Return _topmost
        End Get
        Set(value As Boolean)
            _topmost = value
        End Set
    End Property
    ''' <summary>
    ''' Any string is stored as given, including Nothing or an empty value, so callers must check
    ''' before using it as a file path.
    ''' </summary>
    Public Property Sound1() As String
        Get
            Return _sound(0)
        End Get
        Set(value As String)
            _sound(0) = value
        End Set
    End Property
    Public Property Sound2() As String
        Get
            Return _sound(1)
        End Get
        Set(value As String)
            _sound(1) = value
        End Set
    End Property
    Public Property Sound3() As String
        Get
            Return _sound(2)
        End Get
        Set(value As String)
            _sound(2) = value
        End Set
    End Property
    Public Property Sound4() As String
        Get
            Return _sound(3)
        End Get
        Set(value As String)
            _sound(3) = value
        End Set
    End Property
    Public Property Sound5() As String
        Get
            Return _sound(4)
        End Get
        Set(value As String)
            _sound(4) = value
        End Set
    End Property
    ''' <summary>
    ''' An unset check time reads back as DateTime.MinValue, not Nothing, because DateTime is a
    ''' value type.
    ''' </summary>
    Public Property ChkTime1() As DateTime
        Get
            Return _chktime(0)
        End Get
        Set(value As DateTime)
            _chktime(0) = value
        End Set
    End Property
    Public Property ChkTime2() As DateTime
        Get
            Return _chktime(1)
        End Get
        Set(value As DateTime)
            _chktime(1) = value
        End Set
    End Property
    Public Property ChkTime3() As DateTime
        Get
            Return _chktime(2)
        End Get
        Set(value As DateTime)
            _chktime(2) = value
        End Set
    End Property
    Public Property ChkTime4() As DateTime
        Get
            Return _chktime(3)
        End Get
        Set(value As DateTime)
            _chktime(3) = value
        End Set
    End Property
    Public Property NtpAddress() As String
        Get
            Return _ntp_address
        End Get
        Set(value As String)
            _ntp_address = value
        End Set
    End Property
    Public Property NtpPort() As Integer
        Get
            Return _ntp_port
        End Get
        Set(value As Integer)
            _ntp_port = value
        End Set
    End Property
    Public Property NtpHttp() As String
        Get
            Return _ntp_http
        End Get
        Set(value As String)
            _ntp_http = value
        End Set
    End Property
End Class
