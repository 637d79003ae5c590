Option Strict On
Option Explicit On 
Imports System.Collections.Generic
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Text
Imports System
Imports System.Reflection
Imports System.Text.RegularExpressions

Module modUtil

    'Gets the ID from the combo box item string gets rid of the name of the item up to the \0 char
    'returns 0 if the combo item is not made up of a name and an ID
    Friend Function GetIDFromCombo(ByVal cbx As ComboBox) As Integer
        Try
            Dim s As String = CStr(cbx.Items.Item(cbx.SelectedIndex))
            s = s.Substring(s.IndexOf(Chr(0)) + 1)
            Return CInt(s)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Friend Function GetIDFromLBox(ByVal cbx As ListBox, Optional ByVal index As Integer = -1) As Integer
        Try
            If index = -1 Then index = cbx.SelectedIndex
            Dim s As String = CStr(cbx.Items.Item(index))
            s = s.Substring(s.IndexOf(Chr(0)) + 1)
            Return CInt(s)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Friend Sub SetListViewSorter(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
        Dim lstView As ListView = DirectCast(sender, ListView)
        Dim isDate As Boolean = False
        Try
            Dim dummeyDate As Date = Date.Parse(lstView.Items(0).SubItems(e.Column).Text)
            isDate = True
        Catch
            isDate = False
            ' item is not of type Date
        End Try
        Try
            If lstView.ListViewItemSorter Is Nothing OrElse DirectCast(lstView.ListViewItemSorter, ListViewItemComparer).Reverse = True Then
                lstView.ListViewItemSorter = New ListViewItemComparer(e.Column, False, isDate)
            Else
                lstView.ListViewItemSorter = New ListViewItemComparer(e.Column, True, isDate)
            End If
        Catch ex As Exception
            Debug.Write(ex.Message)
        End Try
    End Sub

    'Formats a string making them more appropritate to put back into the database
    Friend Function FormatString(ByVal Data As String, Optional ByVal format As modEnums.FormatStringType = modEnums.FormatStringType.ToLowerUpperFirst) As String
        Data = Data.Replace(Chr(0), "")
        Data = Data.Replace(Chr(39), "")
        Data = Data.Replace(Chr(26), "")
        Data = Data.Replace(Chr(8), "")
        Select Case format
            Case modEnums.FormatStringType.URLEncode

                Data = Data.Replace(Chr(10), "")
                Data = Data.Replace(Chr(13), "")

                Return System.Web.HttpUtility.UrlEncode(Data)
            Case modEnums.FormatStringType.RemoveBadChar
                Return Data
            Case modEnums.FormatStringType.RemoveFormatingChar
                Data = Data.Replace(Chr(10), "")
                Data = Data.Replace(Chr(13), "")
                Data = Data.Replace(Chr(9), "")
                Return Data
            Case Else
                Return StrConv(Data.Replace("_", " ").ToLower, VbStrConv.ProperCase)
        End Select
    End Function

    'Places carriage returns at the first white space after the LineWidth has been surpassed 
    'so that all lines justify on to the word wrap margin.
    Friend Function Justify(ByVal Text As String, Optional ByVal LineWidth As Integer = 30) As String
        Dim sTemp, sRet As String
        Dim intLoc As Integer = 0

        'Don't justify text already has carraige returns
        If Text.IndexOf(Chr(13)) > 0 Then Return Text

        Do While Text.Length > intLoc + LineWidth AndAlso Text.IndexOf(" "c, intLoc + LineWidth) > 0
            sTemp = Text.Substring(intLoc, Text.IndexOf(" "c, intLoc + LineWidth) - intLoc) & Chr(13) & Chr(10)
            intLoc += sTemp.Length - 1
            sRet &= sTemp
        Loop
        sRet &= Text.Substring(intLoc)

        Return sRet
    End Function

    Friend Function enString(ByVal s As String) As String
        Dim byteEncoded() As Byte
        Dim result As String
        If s <> "" Then
            Dim buf As Char() = s.ToCharArray
            byteEncoded = System.Text.Encoding.ASCII.GetBytes(buf)
            For Each b As Byte In byteEncoded
                result &= b.ToString.PadLeft(4, Char.Parse("0"))
            Next
            Return result
        End If
    End Function

    Friend Function deString(ByVal s As String) As String
        Dim result As String
        If s <> "" Then
            Dim i As Integer
            For i = 0 To s.Length - 1 Step 4
                result &= Chr(CInt(s.Substring(i, 4)))
            Next
            Return result
        End If
    End Function

    Friend Function Contains(ByVal StringTOSearch As String, ByRef SearchString As String, ByRef Position As Integer) As String
        Dim lstMatches As MatchCollection = Regex.Matches(StringTOSearch, SearchString)

        If lstMatches Is Nothing Then
            Position = 0
            Return ""
        End If
        If Position = 0 Then
            Position = lstMatches.Count

            Return CStr(lstMatches.Count)
        ElseIf (lstMatches.Count >= Math.Abs(Position)) Then
            Dim match As Match = lstMatches(Math.Abs(Position) - 1)
            If Position < 0 And match.Groups.Count > 1 Then
                Position = match.Index + 1
                Return match.Groups(1).Value
            End If
            Position = match.Index + 1
            Return match.Value

        Else
            Position = 0
            Return ""
        End If
    End Function

    Friend Function ToDMTFTime(ByVal dateParam As Date) As String
        Dim strResult As String
        strResult = dateParam.ToString("********HHmmss.ffffff")
        Dim currentZone As System.TimeZone = System.TimeZone.CurrentTimeZone
        Dim utcOffset As TimeSpan = currentZone.GetUtcOffset(dateParam)
        If utcOffset.Ticks >= 0 Then
            strResult &= "+"
        Else
            strResult &= "-"
        End If
        strResult &= (Math.Abs(utcOffset.Ticks) / 600000000.0).ToString("000")
        Return strResult
    End Function

    'Splits a string with a delimiter returns as an array of strings
    Friend Function SplitString(ByVal s As String, Optional ByVal delimiter As String = ":") As String()
        If s <> "" Then

            'Add a delimiter to the end if not there already
            If InStr(s, delimiter) = 0 Then s &= delimiter
            Dim strArr() As String = Split(s, delimiter)
            Return strArr
        End If
    End Function

    'This function returns the string entered with a zero in front of it
    'if it is currently only one character long
    Friend Function addZero(ByVal s As String) As String
        If s.Length = 1 Then
            Return "0" & s
        Else
            Return s
        End If
    End Function

    Friend Function WebSlash(ByVal data As String) As String
        If IsNothing(data) Then data = "ERR"
        Return data.Replace("'", "''").Replace("\", "/")
    End Function

    'Runs Work on the form's thread; called from a worker thread. A form that has closed meanwhile
    'is left alone.
    Friend Sub BeginInvokeIfOpen(ByVal frm As Form, ByVal Work As MethodInvoker)
        Try
            frm.BeginInvoke(Work)
        Catch ex As InvalidOperationException
        End Try
    End Sub

    'Dials the number through TAPI, and tells the user when the call can't be placed.
    Friend Sub PlaceCall(ByVal Number As String)
        Try
            If LibWrap.tapiRequestMakeCall(Number, Nothing, Nothing, Nothing) <> 0 Then MsgBox("Unable to place the call.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation)
        End Try
    End Sub

    'A menu icon from an image list. Its handle is made on the first call and kept in hIcon, which
    'lives as long as the caller's window, so each refresh of the menus reuses it.
    Friend Function MenuIcon(ByVal Images As ImageList, ByVal Index As Integer, ByRef hIcon As IntPtr) As Icon
        If hIcon = IntPtr.Zero Then
            Using img As Image = Images.Images(Index), bmp As New Bitmap(img)
                hIcon = bmp.GetHicon()
            End Using
        End If
        Return Icon.FromHandle(hIcon)
    End Function

    'Returns the width of in pixels of the string s in the font type passed
    Friend Function getStringWidth(ByVal s As String, ByVal f As Font) As Integer
        Dim g As Graphics
        'Create a new 1x1 bitmap image.
        Using newImage As New Bitmap(1, 1, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

            g = Graphics.FromImage(newImage)
            Using g
                Return CInt(g.MeasureString(s, f).Width)
            End Using
        End Using
    End Function

    'Return the file picked from the user as full path
    Friend Function getFile(ByVal filter As String) As String
        Dim dlg As New OpenFileDialog
        dlg.Title = "Browse for a File"
        dlg.Multiselect = False
        dlg.AddExtension = True
        dlg.CheckFileExists = True
        dlg.CheckPathExists = True

        dlg.Filter = filter
        dlg.ShowDialog()
        Return dlg.FileName

    End Function

    'Return the file picked from the user as full path
    Friend Function saveFile(Optional ByVal filter As String = "") As String
        Dim dlg As New SaveFileDialog
        dlg.Title = "Browse for a File"
        dlg.AddExtension = True
        dlg.CheckPathExists = True

        dlg.Filter = filter
        dlg.ShowDialog()
        Return dlg.FileName

    End Function

    'Get the text from the clipboard
    Friend Function GetClipboardText() As String
        Dim d As IDataObject = Clipboard.GetDataObject()
        Dim res As Object
        If d.GetDataPresent(DataFormats.Text) Then
            res = d.GetData(DataFormats.Text)
        End If
        If res Is Nothing Then Return ""
        Return res.ToString
    End Function

    'Set the text on the clipboard
    Friend Sub SetClipboardText(ByVal Data As String)
        Clipboard.SetDataObject(Data, True)
    End Sub

    Friend Function getHours(ByVal minutes As Integer) As Integer
        Return CInt(minutes / 60)
    End Function

    Friend Function getDays(ByVal hours As Integer) As Integer
        Return CInt(hours / 24)
    End Function

    Friend Function getWeeks(ByVal days As Integer) As Integer
        Return CInt(days / 7)
    End Function

    Friend Function getMinutes(ByVal time As Integer, ByVal type As Integer) As Integer
        Dim minutes As Integer
        Select Case type
            Case 0
                minutes = time
            Case 1
                minutes = time * 60
            Case 2
                minutes = time * 24
                minutes = minutes * 60
            Case 3
                minutes = time * 7
                minutes = minutes * 24
                minutes = minutes * 60
        End Select
        Return minutes
    End Function

    Friend Function getObjNameForDisplay(ByVal anObject As Object) As String
        Dim txt As String
        If TypeOf anObject Is Button Then
            Dim name As String
            Dim MyButton As Button = DirectCast(anObject, Button)
            name = MyButton.Name
            name = Mid(name, 4)
            Dim sChar As Char
            For Each sChar In name
                If Char.IsUpper(sChar) Then txt &= " "
                txt &= sChar
            Next
        End If

        Return txt
    End Function

    'This function takes a hashtable keys are not lost and adds unique indexes for all values
    'seperated by sperators
    Friend Function splitRecords(ByVal hTable As Hashtable) As Hashtable
        Dim entry As DictionaryEntry
        Dim myenumarator As IDictionaryEnumerator
        Dim nHash As New Hashtable
        Dim intNewID As Integer = 0
        myenumarator = hTable.GetEnumerator
        While myenumarator.MoveNext
            entry = CType(myenumarator.Current, DictionaryEntry)
            If entry.Value.ToString() <> "" Then
                Dim list() As String = Split(entry.Value.ToString(), "|")
                For Each item As String In list
                    If item <> "" Then
                        Dim ls() As String = Split(item, ":::")
                        For Each itm As String In ls
                            If itm <> "" Then
                                nHash.Add(intNewID, entry.Key.ToString() & ":" & itm.Replace(",,,", " - "))
                                intNewID += 1
                            End If
                        Next
                    End If

                Next
            End If
        End While
        Return nHash
    End Function

    Friend Function swapColor(ByVal bgColor As Color) As Color
        If bgColor.ToString <> Color.WhiteSmoke.ToString Then
            bgColor = Color.WhiteSmoke
        Else
            bgColor = Color.White
        End If
        Return bgColor
    End Function

    Friend Function getCommands(ByVal objdb As db) As Hashtable
        Dim ht As New Hashtable
        Dim enumNames() As String = System.Enum.GetNames(GetType(modEnums.RemoteCommandIDs))
        Dim enumValues As Array = System.Enum.GetValues(GetType(modEnums.RemoteCommandIDs))
        For ctr As Integer = enumNames.GetLowerBound(0) To enumNames.GetUpperBound(0)
            Try
                ht.Add(CInt(enumValues.GetValue(ctr)), enumNames.GetValue(ctr).ToString.ToUpper)
            Catch
                Exit For
            End Try
        Next

        Dim ds As DataSet = objdb.ExecuteDataTable("select ID, Name from customcommands ORDER BY ID")
        If Not ds Is Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
            For Each dr As DataRow In ds.Tables(0).Rows
                ht.Add(CInt(dr(0)), dr(1).ToString)
            Next
        End If
        Return ht
    End Function

    'Send an email message with or without file attachments
    Friend Function SendMail(ByVal mTicketID As Integer, ByRef objDB As db, ByVal mBody As String, ByVal mSubject As String, ByVal mCC As String, ByVal mTo As String, ByVal mAttach As String) As Boolean
        Dim myMailMessage As New Web.Mail.MailMessage
        Dim ht As Hashtable = objDB.getRowSet("Select SupportEmail,MailUser,MailPass,MailServer From Config")

        'Make sure a support email is configured as the sender
        If CStr(ht("SupportEmail")).Length > 1 Then
            myMailMessage.BodyFormat = System.Web.Mail.MailFormat.Text
            myMailMessage.From = CStr(ht("SupportEmail"))
            myMailMessage.To = mTo
            myMailMessage.Subject = mSubject
            myMailMessage.Body = mBody
            myMailMessage.Cc = mCC

            'Check for attachments
            If mAttach.Length > 1 Then
                Dim myAttachment As New Web.Mail.MailAttachment(mAttach)
                myMailMessage.Attachments.Add(myAttachment)
            End If

            myMailMessage.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", 1)   ' basic (clear-text) authentication 
            myMailMessage.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", CStr(ht("MailUser")))
            myMailMessage.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", CStr(ht("MailPass")))
            myMailMessage.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusing", 2)
            myMailMessage.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpserver", CStr(ht("MailServer")))
            myMailMessage.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpconnectiontimeout", 10)
            myMailMessage.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpserverport", 25)
            myMailMessage.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpusessl", False)
            Try
                System.Web.Mail.SmtpMail.SmtpServer = CStr(ht("MailServer"))
                System.Web.Mail.SmtpMail.Send(myMailMessage)
                Return True
            Catch myException As System.Web.HttpException
                g_Logger.LogEvent("ERR " & myException.Message, Nothing)
            End Try
        End If
        Return False
    End Function

    'log an event to the windows event log or a text file
    Friend Sub LogEvent(ByVal Message As String)
        g_Logger.LogEvent(Message, Nothing)
    End Sub

End Module
