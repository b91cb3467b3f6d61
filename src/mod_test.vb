''' <summary>
''' Holds one name that code anywhere can read but only this module can set.
''' </summary>
Module mod_test

    Private _name As String

    Public Property Name As String
        Get
            Return _name
        End Get
        Private Set(value As String)
            _name = value
        End Set
    End Property

End Module
