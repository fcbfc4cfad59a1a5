''' <summary>
''' Holds one result as a name, a URL and a count, each kept in a private field behind a read-write
''' property that stores values unchecked.
''' </summary>
Public Class Tudou
    Private Name As String
    Private Url As String
    ''' <summary>
    ''' UInt16 limits FlvShu to 0 through 65535, and a value outside that range overflows on
    ''' assignment.
    ''' </summary>
    Private ShiPinShu As UInt16
    Public Property Flvname() As String
        Get
            Return Name
        End Get
        Set(ByVal value As String)
            Name = value
        End Set
    End Property
    Public Property FlvUrl() As String
        Get
            Return Url
        End Get
        Set(ByVal value As String)
            Url = value
        End Set
    End Property
    Public Property FlvShu() As UInt16
        Get
            Return ShiPinShu
        End Get
        Set(ByVal value As UInt16)
            ShiPinShu = value
        End Set
    End Property
End Class
