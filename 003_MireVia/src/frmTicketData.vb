' Implements a window for adding a text entry to an existing ticket. The constructor stores the
' ticket id, the entry type and the attachment path. Load fills the read-only header labels from
' the ticket and its user, and captions the action button by entry type. The toolbar handler saves
' the entry with CreateTicketItem, audits it and, for some types, creates a task item when a
' config flag allows it. All handlers share the objdb connection, which is closed only in Closing,
' so every query must run before the form closes.
Imports System.Data
Imports System.Environment
Imports System.Drawing.Color
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms


Public Class frmTicketData
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitalText prefills the editor and Filename becomes the attachment label's text. The other
    ''' arguments are only stored in fields for the handlers below.
    ''' </summary>
    Public Sub New(ByVal InitalText As String, ByVal TitleText As String, ByVal TicketID As Integer, ByVal TDataType As Integer, ByVal UserID As Integer, ByVal TimeSlip As Boolean, ByVal email As String, ByVal Filename As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Editor.Text = InitalText
        Me.Text = TitleText

        mTimeSlip = TimeSlip
        mTicketID = TicketID
        mTDataType = TDataType
        mUserID = UserID
        mEmail = email


        lblAttach.Text = Filename

    End Sub

#End Region

    Private mTimeSlip As Boolean
    Private mTicketID As Integer
    Private mTDataType As Integer
    Private mUserID As Integer

    ''' <summary>
    ''' One connection object per form, used by Load and the toolbar handler and closed in Closing.
    ''' </summary>
    Dim objdb As New db

    Private mEmail As String

#Region "tooltips"
    Private tTip As System.Windows.Forms.ToolTip
    Private Sub refreshToolTips()

        ' A new ToolTip is created even when tooltips are turned off, so Closing always has an
        ' object to dispose.
        tTip = New System.Windows.Forms.ToolTip

        If CBool(g_configWindows.Item("ShowToolTips")) Then
            tTip.RemoveAll()

            tTip.SetToolTip(Me.lblAttach, Justify("To change this information edit the main ticket.", 30))
            tTip.SetToolTip(Me.lblCC, Justify("To change this information edit the main ticket.", 30))
            tTip.SetToolTip(Me.lblFrom, Justify("To change this information edit the main ticket.", 30))
            tTip.SetToolTip(Me.lblSubject, Justify("To change this information edit the main ticket.", 30))
            tTip.SetToolTip(Me.lblTo, Justify("To change this information edit the main ticket.", 30))

            tTip.SetToolTip(Me.lblAttachLabel, Justify("To change this information edit the main ticket.", 30))
            tTip.SetToolTip(Me.lblCCLabel, Justify("To change this information edit the main ticket.", 30))
            tTip.SetToolTip(Me.lblFromLabel, Justify("To change this information edit the main ticket.", 30))
            tTip.SetToolTip(Me.lblSubjectLabel, Justify("To change this information edit the main ticket.", 30))
            tTip.SetToolTip(Me.lblToLabel, Justify("To change this information edit the main ticket.", 30))

            tTip.SetToolTip(Me.Editor, Justify("Type your message here.", 30))
        End If

    End Sub
#End Region

#Region "form management"
    Private Sub TextEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        refreshToolTips()

        Dim aclient As New Hashtable

        ' The left join keeps the ticket row even when no user matches, and the From label then
        ' shows empty text. If no ticket row is found, the labels keep their designer text.
        objdb.SQLString = "select Users.Email,Tickets.RequestorEmail,Tickets.CCEmail,Tickets.Subject from Tickets left join users on users.userid=tickets.userid where TicketID= " & mTicketID
        Dim mysqlReader As MySqlDataReader = objdb.ExecuteReader(objdb.SQLString)

        If mysqlReader.Read Then
            Me.lblFrom.Text = mysqlReader.Item(0).ToString
            Me.lblTo.Text = mysqlReader.Item(1).ToString
            Me.lblCC.Text = mysqlReader.Item(2).ToString
            Me.lblSubject.Text = mysqlReader.Item(3).ToString
        End If


        ' Closing the reader here frees the shared connection for the queries the toolbar handler
        ' runs later.
        mysqlReader.Close()


        ' Only the caption differs: types 2 and 6 show "Send", and every other type, for example
        ' 3, shows "Save". Both captions take the same save branch in ButtonClick.
        Select Case mTDataType
            Case 2, 6
                Me.tbbSend.Text = "Send"
            Case 3, 5
                Me.tbbSend.Text = "Save"
            Case Else
                Me.tbbSend.Text = "Save"
        End Select

    End Sub

    Private Sub TextEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        setObjectBounds(Me)

        objdb.Close()

        ' Disposes the ToolTip that refreshToolTips created during Load.
        tTip.Dispose()

    End Sub
#End Region

#Region "textcontrol"


    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbControl.ButtonClick
        Select Case e.Button.Text
            Case "Save", "Send"
                Dim ClientID As Integer
                'get client ID for this ticketid.
                ClientID = CInt(objdb.GetSQL("Select ClientID From tickets where ticketid=" & mTicketID, "-9999"))
                ' Val reads an empty or non-numeric minutes box as 0.
                ' ClientID is -9999 when the ticket lookup returns nothing.
                Dim mID As Integer = CreateTicketItem(mTicketID, mTDataType, Editor.Text, lblAttach.Text, g_Permissions.UserID, ClientID, CInt(Val(txtMins.Text)), objdb.Conn, Nothing, "", "", 1)

                ' Records the new item id returned by CreateTicketItem against this ticket, using
                ' the same connection.
                g_Audit.AuditAction(mTicketID.ToString, AuditCat.CreateTicketItem, mID, objdb)

                ' Types 4 and 5 create a "Ticket:" task when config entry 3 is set, and type 6
                ' creates a "Follow up For:" task when entry 6 is set. Other types, such as 2,
                ' create no task.
                If (mTDataType = 5 Or mTDataType = 4) Then

                    If CBool(g_configOutlook(3)) Then
                        ' The note begins with the client's company, address, city and phone,
                        ' joined by line breaks. The subject and the editor text are appended
                        ' after them.
                        Dim note As String = objdb.GetValue("Select CONCAT(Company,'\r\n',Address1,', ',city,'\r\n',Phone,'\r\n') from clients where clientID=" & ClientID, "-9999")

                        note = note & vbCrLf & "Subject: " & lblSubject.Text & vbCrLf & Editor.Text

                        ' #1/1/0001# is Date.MinValue, passed as the task's date argument.
                        CreateCustomTaskItem("Ticket: " & Me.lblSubject.Text, #1/1/0001#, note)
                    End If
                ElseIf (mTDataType = 6) Then
                    If CBool(g_configOutlook(6)) Then
                        Dim note As String = objdb.GetValue("Select CONCAT(Company,'\r\n',Address1,', ',city,'\r\n',Phone,'\r\n') from clients where clientID=" & ClientID, "-9999")

                        note = note & vbCrLf & "Subject: " & lblSubject.Text & vbCrLf & Editor.Text


                        CreateCustomTaskItem("Follow up For: " & Me.lblSubject.Text, #1/1/0001#, note)
                    End If
                End If

                ' Closing the form runs Closing, which closes objdb, so nothing may query after
                ' this line.
                Me.Close()

            Case "Attach"
                OpenFileDialog1.Multiselect = False
                OpenFileDialog1.CheckFileExists = True
                Dim Result As DialogResult = OpenFileDialog1.ShowDialog(Me)
                If Result = DialogResult.OK Then
                    lblAttach.Text = OpenFileDialog1.FileName
                    ' Grows back only what a Remove took; the designed height holds the row.
                    If pnlHeader.Height < Panel2.Bottom Then pnlHeader.Height += lblAttach.Height
                    lblAttach.Visible = True
                    lblAttachLabel.Visible = True
                    ' Re-captioning the button makes its next click select the "Remove" branch.
                    Me.tbbAttach.Text = "Remove"
                End If
                Result.ToString()
            Case "Remove"
                Me.tbbAttach.Text = "Attach"
                ' An empty label means a later save passes "" as the attachment to
                ' CreateTicketItem.
                lblAttach.Text = ""
                lblAttach.Visible = False

                lblAttachLabel.Visible = False

                ' Shrinks the header by the label's height. Attach grows it back only while it is
                ' shorter than Panel2's bottom edge.
                pnlHeader.Height -= lblAttach.Height
            Case "Cancel"
                Me.Close()
        End Select
    End Sub

    Private Sub txtData_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Editor.KeyUp
        Select Case e.KeyCode
            Case Keys.F7
                ' F7 does nothing when no spell checker is configured. Otherwise the checked
                ' result replaces the whole editor text.
                If g_SpellCheck Is Nothing Then

                Else
                    Editor.Text = g_SpellCheck.CheckSpelling(Editor.Text, True)
                End If
        End Select
    End Sub


#End Region


End Class
