''' <summary>
''' Holds one alert record as ten string fields, each read and written through a matching property,
''' with no checks or conversions on the way in or out. Ne3w sets all ten fields in one call, in
''' parameter order. It is an ordinary method, not a constructor, so a caller first creates the
''' object with New and then either calls it or sets the properties one by one. Fields that are
''' never set stay Nothing. The class does not interpret the values; what a level, action or
''' parameter string means is up to the code that fills and reads them.
''' </summary>
Class clsAlerts

    Private strAlertID As String
    Private strLocID As String
    Private strClientID As String
    Private strComputerID As String
    Private strDriveID As String
    Private strCheckAction As String
    Private strAlertLevel As String
    Private strAlertAction As String
    Private strContactID As String
    Private strParameters As String

#Region "Properties"

    Friend Property AlertID() As String
        Get
            Return strAlertID
        End Get
        Set(ByVal Value As String)
            strAlertID = Value
        End Set
    End Property

    Friend Property LocID() As String
        Get
            Return strLocID
        End Get
        Set(ByVal Value As String)
            strLocID = Value
        End Set
    End Property

    Friend Property ClientID() As String
        Get
            Return strClientID
        End Get
        Set(ByVal Value As String)
            strClientID = Value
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
    Friend Property DriveID() As String
        Get
            Return strDriveID
        End Get
        Set(ByVal Value As String)
            strDriveID = Value
        End Set
    End Property
    Friend Property CheckAction() As String
        Get
            Return strCheckAction
        End Get
        Set(ByVal Value As String)
            strCheckAction = Value
        End Set
    End Property
    Friend Property AlertLevel() As String
        Get
            Return strAlertLevel
        End Get
        Set(ByVal Value As String)
            strAlertLevel = Value
        End Set
    End Property
    Friend Property AlertAction() As String
        Get
            Return strAlertAction
        End Get
        Set(ByVal Value As String)
            strAlertAction = Value
        End Set
    End Property
    Friend Property ContactID() As String
        Get
            Return strContactID
        End Get
        Set(ByVal Value As String)
            strContactID = Value
        End Set
    End Property
    Friend Property Parameters() As String
        Get
            Return strParameters
        End Get
        Set(ByVal Value As String)
            strParameters = Value
        End Set
    End Property

#End Region
    Public Sub Ne3w(ByVal alertID As String, ByVal locID As String, ByVal clientID As String, ByVal computerID As String, ByVal driveID As String, ByVal checkAction As String, ByVal alertLevel As String, ByVal alertAction As String, ByVal contactID As String, ByVal parameters As String)

        strAlertID = alertID
        strLocID = locID
        strClientID = clientID
        strComputerID = computerID
        strDriveID = driveID
        strCheckAction = checkAction
        strAlertLevel = alertLevel
        strAlertAction = alertAction
        strContactID = contactID
        strParameters = parameters

    End Sub

End Class
