' Shows and edits one network device record. The constructor stores the device ID, and Load uses
' it to choose save mode or add mode. In save mode, LoadData reads the row into the text fields
' and the ports list. The OK button builds an UPDATE from the fields only when its Tag is "SAVE"
' and the update permission is granted, then closes the form. Closing closes objDB, stores the
' window bounds, disposes the tooltips and passes the close event to g_OpenWindows.
Imports MySql.Data.MySqlClient
Public Class frmNetDevice
    Inherits System.Windows.Forms.Form

    'Local Variables
    Private m_LocationID As Integer
    Private m_DeviceID As Integer
    Private objDB As New db

 
    ''' <summary>
    ''' The DeviceID must be set before Load runs. A value of 0 puts the form into add mode.
    ''' </summary>
    Public Sub New(ByVal DeviceID As Integer, Optional ByVal projectID As Integer = 0)
        MyBase.New()

        m_DeviceID = DeviceID

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


#Region "Form Event Handlers"


#Region "ToolTips"
    Private tTip As ToolTip
    ''' <summary>
    ''' A new ToolTip is created on every call, even when tooltips are turned off in the config.
    ''' This means tTip is never Nothing when Closing disposes it, as long as Load has already run.
    ''' </summary>
    Private Sub refreshToolTips()

        tTip = New ToolTip
        If CBool(g_configWindows("ShowToolTips")) Then
            tTip.RemoveAll()
            tTip.SetToolTip(txtName, Justify("This will display after the IP address in the Navigation Screen.", 30))
            tTip.SetToolTip(cbxType, Justify("Change the icon that shows for this item in the Navigation Screen.", 30))
            tTip.SetToolTip(txtDesc, Justify("Description of device.", 30))
            tTip.SetToolTip(txtIdentity, Justify("The SNMP description of the device, Clear to scan again.", 30))
            tTip.SetToolTip(txtNETBIOS, Justify("The Netbios Name of the device, Clear to scan again.", 30))
            tTip.SetToolTip(txtSNMPComm, Justify("Not Used internally, Set to the community for the device.", 30))
            tTip.SetToolTip(chkPorts, Justify("Clears the ports list and triggers a new port scan.", 30))
            tTip.SetToolTip(btnPush, Justify("Tries to Push the Evvalin Client to the NetBIOS Name using WMI, personal Firewalls will block this.", 30))
            tTip.SetToolTip(lstPorts, Justify("This is a list of open ports on the device, Use this to help Identify the device. Right-click to create Agent or connect to the tcp port, HTTP is not supported.", 30))
        End If

    End Sub
#End Region


    Private Sub frmproject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set the bounds of the form for initial startup
        getObjectBounds(Me)
        refreshToolTips()
        ' A nonzero ID means an existing row, so it is loaded and the button is labelled Save.
        If m_DeviceID <> 0 Then
            ' This is a modify
            btnOK.Text = "Save"
            ' btnOK_Click switches on this Tag. "ADD" has no case there, so the button only closes
            ' the form.
            btnOK.Tag = "SAVE"
            Me.Text = "Network Device"
            LoadData()
        Else
            btnOK.Text = "Add New"
            btnOK.Tag = "ADD"
            Me.Text = "Add a New Project"
        End If


    End Sub

    Private Sub frmproject_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        objDB.Close()
        setObjectBounds(Me)
        tTip.Dispose()
        g_OpenWindows.Close(sender, e)
    End Sub

#End Region

#Region "Form Methods"

    Sub LoadData()
        Dim dr As MySqlDataReader

        objDB.SQLString = "Select * from networkdevices where DeviceID=" & m_DeviceID
        dr = objDB.ExecuteReader(objDB.SQLString)

        'If is one row, assign the values to the form
        Try
            ' Each row read overwrites the fields. If no row matches, the fields stay blank.
            Do While dr.Read
                Me.Text = "Network Device - " & dr.GetString(2)
                m_LocationID = dr.GetInt32(1)
                txtName.Text = dr.GetString(3)
                txtDesc.Text = dr.GetString(4)
                lstPorts.Items.Clear()
                ' Column 1 is kept here as text. btnPush_Click later converts it back with CInt.
                lstPorts.Tag = dr.GetString(1)
                ' Column 5 holds the port status. ":" shows "None". The values "None" and
                ' "Scanning…" leave the list empty. Any other value is a colon-separated list of
                ' "port,value" pairs.
                If dr.GetString(5) = ":" Then
                    lstPorts.Items.Add("None")
                Else
                    If dr.GetString(5) <> "None" And Not dr.GetString(5).StartsWith("Scanning") Then
                        ' For example, "80,http:22,ssh:" gives the rows 80/http and 22/ssh. The
                        ' empty piece after the last colon has no comma, so it is skipped.
                        Dim stStatus() As String = dr.GetString(5).Split(":"c)
                        For Each st As String In stStatus
                            If st.IndexOf(",") > -1 Then
                                Dim stTemp() As String = st.Split(","c)
                                Dim LVI As ListViewItem = lstPorts.Items.Add(stTemp(0))
                                ' Every port item carries column 2 of the row in its Tag.
                                LVI.Tag = dr.GetString(2)
                                LVI.SubItems.Add(stTemp(1))
                                LVI = Nothing
                            End If
                        Next
                        setColumnWidth(lstPorts)
                    End If
                End If
                txtSNMPComm.Text = dr.GetString(7)
                txtIdentity.Text = dr.GetString(8)
                txtNETBIOS.Text = dr.GetString(9)
                ' Column 10 must be a valid index into cbxType. An out-of-range value throws, and
                ' the Catch below handles it.
                cbxType.SelectedIndex = dr.GetInt32(10)
            Loop
        Catch ex As Exception
            ' A partly loaded record must not be saved back over the stored data.
            btnOK.Enabled = False
            MsgBox("Unable to load this device: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        'We are done with the data reader, close it.
        dr.Close()

    End Sub

#End Region


#Region "Control Events"
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Select Case btnOK.Tag
            Case "SAVE"
                If g_Permissions.AccessUpdate(Permissions.NetworkDevices) Then
                    Dim SQLstring As String = "Update networkdevices Set "
                    ' The second argument is the text that follows each value. Most calls add ",",
                    ' and the last one supplies " Where " before the deviceID condition.
                    SQLstring &= "Name=" & CheckString(txtName.Text, ",")
                    SQLstring &= "Description=" & CheckString(txtDesc.Text, ",")
                    SQLstring &= "Identity=" & CheckString(txtIdentity.Text, ",")
                    ' OpenPorts is emptied only when chkPorts is checked. Otherwise the stored
                    ' port list is not touched.
                    If chkPorts.Checked Then
                        SQLstring &= "OpenPorts='',"
                    End If
                    SQLstring &= "SNMPComm=" & CheckString(txtSNMPComm.Text, ",")
                    SQLstring &= "DeviceType=" & CheckString(cbxType.SelectedIndex.ToString, ",")
                    SQLstring &= "NETBIOS=" & CheckString(txtNETBIOS.Text, " Where ")
                    SQLstring &= "  deviceID=" & m_DeviceID
                    objDB.Execute(SQLstring)
                End If
        End Select
        ' The form closes whether or not the update ran, including in add mode and when permission
        ' is denied.
        Me.Close()

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If lstPorts.SelectedItems.Count > 0 Then
            ' Runs only while a port row is selected.
            sendCommand(sender, e)
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        If lstPorts.SelectedItems.Count > 0 Then
            objFrmMain.OpenWindow_Agent(sender, e)
        End If
    End Sub

    Private Sub btnPush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPush.Click
        ' Requires a NETBIOS name longer than one character that is not the "None" placeholder.
        If txtNETBIOS.Text.Length > 1 And txtNETBIOS.Text <> "None" Then
            Dim objdb2 As New db
            ' A separate db object is opened just for this lookup and closed straight after. The
            ' location ID comes from lstPorts.Tag, so it is only there once LoadData has run. The
            ' name is URL-encoded before it is sent.
            sendCommand(GetMasterComputer(CInt(lstPorts.Tag), objdb2), modEnums.Commands.PushAgent, System.Web.HttpUtility.UrlEncode(txtNETBIOS.Text), -1, False, 0, "")
            objdb2.Close()
        End If
    End Sub
#End Region

End Class
