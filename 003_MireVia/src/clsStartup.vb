''' <summary>
''' Holds a record of seven plain values: a name, a value, a filename, a default name, a location
''' and two integer codes. The constructor sets them all together, and each property reads or
''' replaces one. No property checks or converts what it stores, so the integer codes mean whatever
''' callers give them, and any string may be Nothing.
''' </summary>
Public Class clsStartup
    Private strName As String
    Private strValue As String
    Private strFilename As String
    Private strDefName As String
    Private intType As Integer
    Private intRemoveMethod As Integer
    Private strLocation As String

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Public Property Value() As String
        Get
            Return strValue
        End Get
        Set(ByVal Value As String)
            strValue = Value
        End Set
    End Property

    Public Property Filename() As String
        Get
            Return strFilename
        End Get
        Set(ByVal Value As String)
            strFilename = Value
        End Set
    End Property

    Public Property DefName() As String
        Get
            Return strDefName
        End Get
        Set(ByVal Value As String)
            strDefName = Value
        End Set
    End Property

    Public Property Location() As String
        Get
            Return strLocation
        End Get
        Set(ByVal Value As String)
            strLocation = Value
        End Set
    End Property

    Public Property Type() As Integer
        Get
            Return intType
        End Get
        Set(ByVal Value As Integer)
            intType = Value
        End Set
    End Property

    Public Property RemoveMethod() As Integer
        Get
            Return intRemoveMethod
        End Get
        Set(ByVal Value As Integer)
            intRemoveMethod = Value
        End Set
    End Property

    ''' <summary>
    ''' The parameters follow the order in which the fields are declared, and lType is stored as
    ''' Type. The property list is in a different order, with Location before Type, so callers
    ''' should follow this signature and not the order of the properties.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal value As String, ByVal filename As String, ByVal DefName As String, ByVal lType As Integer, ByVal RemoveMethod As Integer, ByVal Location As String)
        strName = name
        strValue = value
        strFilename = filename
        strDefName = DefName
        intType = lType
        intRemoveMethod = RemoveMethod
        strLocation = Location
    End Sub
End Class
