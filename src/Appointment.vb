''' <summary>
''' Holds one appointment's data as properties over private fields. Each setter assigns only when
''' the new value differs from the stored one, and nothing else happens on a change. Start and end
''' times are nullable, so either may be absent, and nothing checks that the end comes after the
''' start. The record-creation date is a plain DateTime that starts as DateTime.MinValue until it is
''' set.
''' </summary>
Friend Class Appointment
    Private _AppointmentID As Integer
    Public Property AppointmentID() As Integer
        Get
            Return _AppointmentID
        End Get
        Set(ByVal value As Integer)
            If _AppointmentID <> value Then
                _AppointmentID = value
            End If
        End Set
    End Property

    Private _Subject As String
    Public Property Subject() As String
        Get
            Return _Subject
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals treats two Nothing values as equal but treats Nothing and
            ' an empty string as different, so either switch assigns.
            If Not String.Equals(_Subject, value) Then
                _Subject = value
            End If
        End Set
    End Property

    Private _Location As String
    Public Property Location() As String
        Get
            Return _Location
        End Get
        Set(ByVal value As String)
            If Not String.Equals(_Location, value) Then
                _Location = value
            End If
        End Set
    End Property

    Private _Details As String
    Public Property Details() As String
        Get
            Return _Details
        End Get
        Set(ByVal value As String)
            If Not String.Equals(_Details, value) Then
                _Details = value
            End If
        End Set
    End Property

    Private _StartTime As Nullable(Of DateTime)
    Public Property StartTime() As Nullable(Of DateTime)
        Get
            Return _StartTime
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Nullable Equals counts Nothing against a date as a change and two Nothing values as
            ' equal.
            If Not _StartTime.Equals(value) Then
                _StartTime = value
            End If
        End Set
    End Property

    Private _EndTime As Nullable(Of DateTime)

    Public Property EndTime() As Nullable(Of DateTime)
        Get
            Return _EndTime
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            If Not _EndTime.Equals(value) Then
                _EndTime = value
            End If
        End Set
    End Property

    Private _reccreatedDate As DateTime
    Public Property ReccreatedDate() As DateTime
        Get
            Return _reccreatedDate
        End Get
        Set(ByVal value As DateTime)
            If _reccreatedDate <> value Then
                _reccreatedDate = value
            End If
        End Set
    End Property

End Class
