''' <summary>
''' Holds one drive record. All values, including Size, Free and DateAdded, are kept as text and
''' must be parsed before numeric or date use.
''' </summary>
Class clsDrives

    ''' <summary>
    ''' Every property below reads and writes one of these fields directly, so a getter returns
    ''' whatever the constructor or the last setter stored, including Nothing or an empty string.
    ''' </summary>
    Private strDriveID As String
    Private strComputerID As String
    Private strLetter As String
    Private strSize As String
    ''' <summary>
    ''' Nothing here relates Free to Size, so a Free value larger than Size is stored as given.
    ''' </summary>
    Private strFree As String
    Private strFileSystem As String
    Private strModel As String
    Private strSmartStatus As String
    ''' <summary>
    ''' Missing stays text, and no value is turned into a flag here; callers decide what counts as
    ''' missing.
    ''' </summary>
    Private strMissing As String
    Private strDateAdded As String

#Region "Properties"

    Friend Property DriveID() As String
        Get
            Return strDriveID
        End Get
        Set(ByVal Value As String)
            strDriveID = Value
        End Set
    End Property

    Friend Property ComputerID() As String
        Get
            Return strComputerID
        End Get
        Set(ByVal Value As String)
            strComputerID = Value
        End Set
    End Property

    Friend Property Letter() As String
        Get
            Return strLetter
        End Get
        Set(ByVal Value As String)
            strLetter = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter takes any text, including text that is not numeric, and the class never converts
    ''' it.
    ''' </summary>
    Friend Property Size() As String
        Get
            Return strSize
        End Get
        Set(ByVal Value As String)
            strSize = Value
        End Set
    End Property

    Friend Property Free() As String
        Get
            Return strFree
        End Get
        Set(ByVal Value As String)
            strFree = Value
        End Set
    End Property

    ''' <summary>
    ''' Backs the fileSystems constructor argument.
    ''' </summary>
    Friend Property sFileSystem() As String
        Get
            Return strFileSystem
        End Get
        Set(ByVal Value As String)
            ' This field is the same one the constructor fills from its fileSystems parameter, so
            ' setting sFileSystem later replaces that value.
            strFileSystem = Value
        End Set
    End Property

    Friend Property Model() As String
        Get
            Return strModel
        End Get
        Set(ByVal Value As String)
            strModel = Value
        End Set
    End Property

    Friend Property SmartStatus() As String
        Get
            Return strSmartStatus
        End Get
        Set(ByVal Value As String)
            strSmartStatus = Value
        End Set
    End Property

    Friend Property Missing() As String
        Get
            Return strMissing
        End Get
        Set(ByVal Value As String)
            strMissing = Value
        End Set
    End Property

    ''' <summary>
    ''' DateAdded is returned exactly as stored, with no date format applied.
    ''' </summary>
    Friend Property DateAdded() As String
        Get
            Return strDateAdded
        End Get
        Set(ByVal Value As String)
            strDateAdded = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' All ten values are required, in this order, and are stored without checks.
    ''' </summary>
    Friend Sub New(ByVal driveID As String, _
                    ByVal computerID As String, _
                    ByVal letter As String, _
                    ByVal size As String, _
                    ByVal free As String, _
                    ByVal fileSystems As String, _
                    ByVal model As String, _
                    ByVal smartStatus As String, _
                    ByVal missing As String, _
                    ByVal dateAdded As String)

        ' Each parameter goes to the field in the same position. Because all ten parameters are
        ' String, swapped arguments still compile; for example, passing free before size stores
        ' each value in the other's field.
        Me.strDriveID = driveID
        Me.strComputerID = computerID
        Me.strLetter = letter
        Me.strSize = size
        Me.strFree = free
        Me.strFileSystem = fileSystems
        Me.strModel = model
        Me.strSmartStatus = smartStatus
        Me.strMissing = missing
        ' All ten fields are set here, so a new instance never keeps a field at its default unless
        ' the caller passes Nothing.
        Me.strDateAdded = dateAdded

    End Sub

End Class
