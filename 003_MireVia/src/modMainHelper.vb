' Shared helpers for a Windows Forms interface. SaveCache turns a TreeView branch into a
' colon-separated text cache, and LoadCache rebuilds the tree from it. Both must get the same
' one-character NodeTag and ContentTag markers, because each record's first character picks the
' action. Other helpers fill ListViews from delimited strings or hashtables; fillDeviceList hands
' the finished list to setColumnWidth, which sizes each column to its text. The rest hit-test tabs
' and list columns, find controls by name, disable submenus, map file extensions to image indexes
' and draw a randomized disk-fragmentation picture.
Imports System.Web.HttpUtility
Imports System.Text.RegularExpressions
Imports System.Management

Module modMainHelper
    ''' <summary>
    ''' Serializes a node and its subtree depth-first. A node with a Tag is written as
    ''' ":N&lt;name&gt;:+", then its content items, then its children, then ":-". With NodeTag "N"
    ''' and ContentTag "C", a node "Root" whose Tag is "x:" becomes ":NRoot:+:Cx::-". A node whose
    ''' Tag is Nothing writes only its name, and its children are skipped. Any exception replaces
    ''' the whole result with the exception message.
    ''' </summary>
    Friend Function SaveCache(ByVal StartNode As TreeNode, ByVal NodeTag As String, _
    ByVal ContentTag As String) As String
        Dim result As String = ""
        Dim curNode As TreeNode
        Try
            If StartNode Is Nothing = False Then
                ' The name is URL-encoded so a colon in it cannot split the record on load.
                result = ":" & NodeTag & UrlEncode(StartNode.Text)
                If StartNode.Tag Is Nothing = False Then
                    result &= ":+"
                    ' A Tag of exactly ":" means no content items. Otherwise the Tag holds "a:b:"
                    ' style items, and each one is turned into a ContentTag-prefixed record.
                    If CStr(StartNode.Tag) <> ":" Then
                        result &= ":" & ContentTag & _
                        CStr(StartNode.Tag).Replace(":", ":" & ContentTag).TrimEnd(CChar(ContentTag))
                    End If
                    If StartNode.GetNodeCount(False) > 0 Then
                        For Each curNode In StartNode.Nodes
                            result &= SaveCache(curNode, NodeTag, ContentTag)
                        Next
                    End If
                    result &= ":-"
                End If
            End If
        Catch ex As Exception
            result = ex.Message
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Rebuilds nodes from SaveCache text. With a startpoint, parsing begins under that node and
    ''' its Tag is reset. Without one, the tree is emptied first, and top-level nodes get image 0
    ''' while nested nodes get image 1.
    ''' </summary>
    Public Sub LoadCache(ByVal tvTree As TreeView, ByVal NodeTag As String, _
    ByVal ContentTag As String, ByVal CacheData As String, _
    Optional ByVal startpoint As TreeNode = Nothing)
        Dim objNode As TreeNode
        Dim curnode As TreeNode
        Dim record As String()
        Dim rec As String
        Dim cmd As String
        Try

            If startpoint Is Nothing = False Then
                curnode = startpoint
                objNode = curnode
                curnode.Tag = ":"
            Else
                Do Until tvTree.GetNodeCount(False) = 0
                    tvTree.Nodes.RemoveAt(0)
                Loop
            End If
            tvTree.BeginUpdate()
            ' Splitting on ":" yields records whose first character is the command. The empty
            ' pieces between adjacent colons are skipped.
            If CacheData.Length > 0 And CacheData.IndexOf(":"c) > -1 Then
                record = Split(CacheData, ":")
                For Each rec In record
                    If rec.Length > 0 Then
                        cmd = rec.Substring(0, 1)
                        ' "+" makes the most recently added node current, so the records that
                        ' follow become its content and children.
                        If cmd = "+" Then
                            curnode = objNode
                        ElseIf cmd = "-" Then
                            ' "-" closes the current node. A node that received no content still
                            ' ends up with a Tag of ":", so SaveCache writes its children again.
                            ' Moving to Parent past a top-level node gives Nothing, so the next
                            ' name record adds another root.
                            If curnode.Tag Is Nothing Then curnode.Tag = ":"
                            curnode = curnode.Parent
                        ElseIf cmd = ContentTag Then
                            ' Content records are appended to the Tag with a trailing colon,
                            ' rebuilding the same "a:b:" form that SaveCache reads.
                            curnode.Tag = CStr(curnode.Tag) & rec.Substring(1) & ":"
                        ElseIf cmd = NodeTag Then
                            If curnode Is Nothing Then
                                objNode = tvTree.Nodes.Add(UrlDecode(rec.Substring(1)))
                                objNode.ImageIndex = 0
                                objNode.SelectedImageIndex = 0
                                curnode = objNode
                            Else
                                objNode = curnode.Nodes.Add(UrlDecode(rec.Substring(1)))
                                objNode.ImageIndex = 1
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            LogEvent(ex.Message)
        End Try
        ' EndUpdate runs after the Try block, so the tree redraws even when parsing throws.
        tvTree.EndUpdate()
    End Sub


    ''' <summary>
    ''' Fills a device list from ":"-separated rows of ","-separated fields. Each row adds one item
    ''' with up to six subitems, and fields beyond the seventh are ignored.
    ''' </summary>
    Friend Sub fillDeviceList(ByVal list As ListView, ByVal record As String, _
    Optional ByVal imageindex As Integer = 0)
        Dim records As String()
        Dim rec As String
        Dim vals() As String
        Dim listitem As ListViewItem
        Dim valDate As Date
        With list
            .BeginUpdate()
            .Items.Clear()
            ' Removing the sorter keeps items in input order while they are added.
            .ListViewItemSorter = Nothing
        End With
        If record <> "" Then
            records = SplitString(record, ":")
            For Each rec In records
                If rec <> "" Then
                    vals = SplitString(rec, ",")
                    If vals.Length > 0 Then
                        listitem = list.Items.Add(vals(0))
                        listitem.ImageIndex = imageindex
                        If vals.Length >= 2 Then listitem.SubItems.Add(vals(1))
                        If vals.Length >= 3 Then listitem.SubItems.Add(vals(2))
                        If vals.Length >= 4 Then
                            If vals(3) <> "" Then
                                Try
                                    ' The fourth field is read as a WMI DMTF datetime and shown as
                                    ' a local date string. If it fails to parse, the raw text is
                                    ' shown instead.
                                    valDate = ManagementDateTimeConverter.ToDateTime(vals(3))
                                    listitem.SubItems.Add(valDate.ToString)
                                Catch
                                    listitem.SubItems.Add(vals(3))
                                End Try
                            Else
                                listitem.SubItems.Add(vals(3))
                            End If
                        End If
                        If vals.Length >= 5 Then listitem.SubItems.Add(vals(4))
                        If vals.Length >= 6 Then listitem.SubItems.Add(vals(5))
                        If vals.Length >= 7 Then listitem.SubItems.Add(vals(6))
                        listitem = Nothing
                    End If
                End If
            Next
        End If
        setColumnWidth(list)
        list.EndUpdate()

    End Sub

    ''' <summary>
    ''' Returns the index of the tab whose header rectangle contains pt, or -1 when the point is on
    ''' no tab header.
    ''' </summary>
    Friend Function TestTab(ByRef tab As TabControl, ByVal pt As Point) As Integer
        TestTab = -1
        For Each page As TabPage In tab.TabPages
            Dim tabrect As Rectangle = tab.GetTabRect(tab.TabPages.IndexOf(page))
            If tabrect.Contains(pt.X, pt.Y) Then
                TestTab = tab.TabPages.IndexOf(page)
            End If
        Next
    End Function

    ''' <summary>
    ''' Counts backslash separators plus one. For example, "A\B\C" gives 3, and a path with no
    ''' backslash gives 1.
    ''' </summary>
    Friend Function NodeDepth(ByVal path As String) As Integer
        NodeDepth = Regex.Matches(path, "\\").Count + 1
    End Function

    ''' <summary>
    ''' Recursively disables every descendant item. mnuItem itself keeps its enabled state.
    ''' </summary>
    Friend Sub disableMenu(ByVal mnuItem As MenuItem)

        For Each cntrl As MenuItem In mnuItem.MenuItems()
            If cntrl.Enabled = True Then cntrl.Enabled = False
            If cntrl.IsParent Then disableMenu(cntrl)
        Next
    End Sub

    ''' <summary>
    ''' First sets each column's minimum to its header text width plus 10. Then it widens the column
    ''' to fit each cell text plus 20, capped at 300 pixels. Widths are applied only while walking
    ''' items, so a list with no items keeps its current widths. Any exception, such as an item with
    ''' more subitems than columns, ends sizing silently.
    ''' </summary>
    Friend Sub setColumnWidth(ByVal sender As Object)
        Try
            Dim lv As System.Windows.Forms.ListView = CType(sender, System.Windows.Forms.ListView)
            ' VB array bounds are inclusive, so this holds Columns.Count + 1 entries.
            Dim ColumnWidth(lv.Columns.Count) As Integer
            Dim str As String
            Dim i As Integer = 0
            Dim lvItem As ListViewItem
            Dim lvSubItem As ListViewItem.ListViewSubItem
            Dim colHeader As ColumnHeader
            Dim cWidth As Integer
            For Each colHeader In lv.Columns
                str = colHeader.Text
                ColumnWidth(i) = getStringWidth(str, lv.Font) + 10
                i += 1
            Next
            For Each lvItem In lv.Items
                i = 0
                For Each lvSubItem In lvItem.SubItems
                    cWidth = getStringWidth(lvSubItem.Text, lv.Font) + 20
                    ColumnWidth(i) = Math.Min(300, Math.Max(cWidth, ColumnWidth(i)))
                    lv.Columns(i).Width = ColumnWidth(i)
                    i = i + 1
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the layout from the list's Name. Other names leave the list cleared and empty.
    ''' Hashtable enumeration order is not insertion order, so row order is not guaranteed.
    ''' </summary>
    Friend Sub fillList(ByVal list As ListView, ByVal hTable As Hashtable)
        Dim i, intRow As Integer
        Dim color1 As Color = Color.WhiteSmoke
        Dim de As DictionaryEntry
        Dim hTablefinal As New Hashtable
        list.Items.Clear()
        If hTable.Count = 0 Then Exit Sub
        Select Case list.Name
            Case "lstSpyware", "lstRaw"
                hTablefinal = splitRecords(hTable)
                For Each de In hTablefinal
                    If de.Value.ToString <> "" Then
                        ' Each value is split at its first colon: the text before it fills the
                        ' first column and the rest fills the second.
                        list.Items.Add(Left(de.Value.ToString, _
                        InStr(de.Value.ToString, ":") - 1)).SubItems.Add( _
                        Mid(de.Value.ToString, InStr(de.Value.ToString, ":") + 1))
                        ' intRow tracks the row just added so the background colour alternates row
                        ' by row through swapColor.
                        list.Items(intRow).BackColor = color1
                        color1 = swapColor(color1)
                        intRow += 1
                    End If
                Next
            Case "lstLogs"
                Dim objLogs As clsLogs
                Dim logs() As String
                Dim log2() As String
                Dim j, y As Integer
                ' Each clsLogs value holds seven log strings. Each string holds ":::"-separated
                ' entries, and each entry holds ",,,"-separated fields that form rows of four
                ' columns.
                For Each de In hTable
                    objLogs = CType(de.Value, clsLogs)
                    For i = 0 To 6
                        Select Case i
                            Case 0
                                logs = Split(objLogs.SystemLog, ":::")
                            Case 1
                                logs = Split(objLogs.SoftwareLog, ":::")
                            Case 2
                                logs = Split(objLogs.SecurityLog, ":::")
                            Case 3
                                logs = Split(objLogs.ADSLog, ":::")
                            Case 4
                                logs = Split(objLogs.FRSLog, ":::")
                            Case 5
                                logs = Split(objLogs.DNSLog, ":::")
                            Case 6
                                logs = Split(objLogs.OtherLogs, ":::")
                        End Select
                        ' Split of an empty string returns one empty element, so this check skips
                        ' logs that have nothing in them.
                        If logs(0) <> "" Then
                            Try
                                For j = 0 To UBound(logs)
                                    log2 = Split(logs(j), ",,,")
                                    ' Steps in groups of four and stops before an incomplete
                                    ' group. For example, "a,,,b,,,c,,,d,,,e" gives one row, and
                                    ' "e" is dropped. Errors while adding rows are ignored.
                                    For y = 0 To UBound(log2) - 3 Step 4
                                        list.Items.Add(log2(y))
                                        list.Items(intRow).SubItems.Add(log2(y + 1))
                                        list.Items(intRow).SubItems.Add(log2(y + 2))
                                        list.Items(intRow).SubItems.Add(log2(y + 3))
                                        intRow = list.Items.Count
                                    Next
                                Next
                            Catch
                            End Try
                        End If
                    Next
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Draws a simulated fragmentation map in 2×2-pixel cells. MFT cells are yellow, pagefile cells
    ''' light green, used cells blue, fragmented used cells red, and free cells white. Randomize
    ''' seeds from the timer, so the map differs on every call.
    ''' </summary>
    Friend Sub SetDefragImage(ByVal pb As System.Windows.Forms.PictureBox, ByVal m_DriveSize As Integer, _
    ByVal m_UsedSize As Integer, ByVal m_PageSize As Integer, ByVal m_MFTSize As Integer, _
    ByVal m_PageFragments As Integer, ByVal m_MFTFragments As Integer, _
    ByVal m_DriveFrag As Double, ByVal m_FreeFrag As Double)
        Dim bmp As Bitmap = New Bitmap(pb.Width, pb.Height)
        Dim anyfree As Integer
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim brush As SolidBrush
        Dim fillColor As Color
        Dim i, blocks As Integer
        Dim max, mft, pagefile, mftfrggap, pgfilefrggap As Integer
        Dim mftisfrag As Boolean = False
        Dim pgfileisfrag As Boolean = False
        Dim freefrgCtr, usedfrgCtr As Integer
        ' Number of cells. For example, a 200×100 box gives 100×50 = 5000.
        max = (pb.Height \ 2) * (pb.Width \ 2)
        'calculate mft size
        mft = max * (m_MFTSize / m_DriveSize)
        ' Cells per MFT fragment, at least 1. With 5000 cells and an MFT of 1% of the drive, there
        ' are 50 MFT cells; 4 fragments gives 50 \ 5 = 10.
        mftfrggap = Math.Max(1, mft \ (m_MFTFragments + 1))
        'calculate pagefile
        pagefile = max * (m_PageSize / m_DriveSize)
        pgfilefrggap = Math.Max(1, pagefile \ (m_PageFragments + 1))
        'calc rest used data
        blocks = max * ((m_UsedSize - (m_PageSize + m_MFTSize)) / m_DriveSize)
        'min size of a fragment
        anyfree = Math.Max(Math.Max(pgfilefrggap, mftfrggap), 20)
        ' Budgets of red and extra white cells, scaled by the fragmentation ratios.
        usedfrgCtr = blocks * m_DriveFrag
        freefrgCtr = (max - (blocks + pagefile + mft)) * m_FreeFrag
        g.FillRectangle(Brushes.White, New Rectangle(0, 0, pb.Width, pb.Height))
        Randomize(DateAndTime.Timer)
        For i = 1 To max
            If mft > 0 And mftisfrag = False Then
                fillColor = Color.Yellow
                mft -= 1
                ' When the remaining MFT count reaches a multiple of the gap, MFT drawing pauses.
                ' It resumes after a run of used blocks, which produces visible fragments. The
                ' pagefile branch works the same way.
                If mft Mod mftfrggap = 0 Then
                    mftisfrag = True
                End If
            ElseIf pagefile > 0 And pgfileisfrag = False Then
                fillColor = Color.LightGreen
                pagefile -= 1
                If pagefile Mod pgfilefrggap = 0 Then
                    pgfileisfrag = True
                End If
            ElseIf Int((Rnd() * 100) + 1) < m_FreeFrag * 100 And freefrgCtr > 0 Then
                fillColor = Color.White
                freefrgCtr -= 1
            ElseIf blocks > 0 Then

                If Int((Rnd() * 100) + 1) < m_DriveFrag * 100 And usedfrgCtr > 0 Then
                    usedfrgCtr -= 1
                    fillColor = Color.Red
                Else
                    fillColor = Color.Blue
                End If
                blocks -= 1
                ' At the end of each used run, the next run length is set to between 1 and 21, and
                ' the MFT and pagefile may continue.
                If blocks Mod anyfree = 0 Then
                    anyfree = Rnd() * 20 + 1
                    pgfileisfrag = False
                    mftisfrag = False
                End If
            Else
                fillColor = Color.White
            End If
            brush = New SolidBrush(fillColor)
            ' Cell i maps to column i mod (Width \ 2) and row i \ (Width \ 2), each scaled by 2
            ' pixels.
            g.FillRectangle(brush, (i Mod (pb.Width \ 2)) * 2, (i \ (pb.Width \ 2)) * 2, 2, 2)
            brush.Dispose()

        Next
        g.Dispose()
        Dim OldImage As Image = pb.Image
        pb.Image = bmp
        ' The previous bitmap is disposed only after the new one is assigned, which releases its
        ' resources without leaving the box showing a disposed image.
        If OldImage IsNot Nothing Then OldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Maps a file extension to an image-list index, with 7 for anything not listed. A value
    ''' matches only the lowercase spellings listed.
    ''' </summary>
    Friend Function GetExtensionImage(ByVal FileName As String) As Integer
        Dim ext As String = GetFileExtension(FileName)
        Select Case ext
            Case "mdb", "mde", "maq", "mar", "ldb", "dbf", "mdx", "mdw"
                Return 6 ' Database icon
            Case "bmp", "wmp", "art", "emf", "icm", "tga"
                Return 8 ' Picture icon
            Case "dll", "cpl", "dun", "ffo", "ffl", "ocx", "bll"
                Return 9 ' DLL
            Case "eml", "rcp", "msg", "rco"
                Return 10 ' Mail
            Case "xls", "xlt", "lab"
                Return 11 ' Excel
            Case "exe", "com", "cgi", "msi"
                Return 12 ' Executable
            Case "png", "gif"
                Return 13 ' Picture icon
            Case "hlp", "chm"
                Return 14 ' Help
            Case "htm", "html", "asp", "php", "shtml", "htm", "htx", "hta", "css", "xml", "xsl"
                Return 15 ' HTML
            Case "cmd", "bat"
                Return 16 ' Shell
            Case "ini", "inf", "db"
                Return 17 ' Settings
            Case "jpg", "jpeg", "tif", "tiff"
                Return 18 ' Picture icon
            Case "wav", "mp3", "wma", "asx", "ogm", "mpg", "avi", "au", "snd", "mov"
                Return 19 ' Media
            Case "pdf"
                Return 20 ' PDF icon
            Case "js", "vs", "vbs", "sql", "pl", "py", "wsh", "csh"
                Return 21 ' Scripts
            Case "txt", "log", "src", "h", "c", "asc", "asm", "csv", "rtf", "cap", "bas"
                Return 22 ' Text file
            Case "dot", "doc", "wps"
                Return 23 ' Word
            Case "zip", "rar", "arj", "zoo", "lhz", "ace", "bz2", "tar", "gz", "tgz", "jar", "cab"
                Return 24 ' Archive
            Case "scr"
                Return 25 ' Screen saver
            Case "ico", "cur", "ani"
                Return 26 ' Picture icon
            Case "bin", "dat", "hex", "dev", "drv", "sys", "hqx", "mod", "raw", "vxd", "dos", "trx"
                Return 27 ' Binary
            Case "fnt", "ttf", "fon"
                Return 28 ' Fonts
            Case "reg"
                Return 29 ' Reg file
            Case "iso", "img", "ima", "img", "imz", "cif", "nrg", "cue"
                Return 30
            Case "lnk", "url"
                Return 31
            Case "vsd", "vdx"
                Return 32
            Case Else
                Return 7 ' UnknownFile
        End Select
    End Function

    ''' <summary>
    ''' Adds column widths from left to right and returns the first column whose right edge lies
    ''' beyond x. For widths 100 and 50, x = 120 returns 1. An x past the total width returns -1.
    ''' </summary>
    Friend Function GetSubItemIndex(ByVal x As Integer, ByVal lv As ListView) As Integer
        Dim header As ColumnHeader = Nothing
        Dim WidthSum As Integer = 0
        For Each header In lv.Columns
            WidthSum = WidthSum + header.Width
            If x < WidthSum Then Exit For
        Next
        If x > WidthSum Then
            Return -1
        Else
            Return header.Index
        End If
    End Function

    ''' <summary>
    ''' Searches depth-first, checking each control's children before its next sibling, and compares
    ''' names ignoring case and surrounding spaces. It returns the first match found, or Nothing
    ''' when there is no match or an exception occurs.
    ''' </summary>
    Friend Function getControlFromName(ByRef containerObj As Control, ByVal name As String) As Control
        Dim c As Control
        Try
            For Each c In containerObj.Controls
                If c.Name.ToUpper.Trim = name.ToUpper.Trim Then
                    getControlFromName = c
                    Exit Function
                Else
                    If c.Controls.Count > 0 Then
                        Dim ctrl As Control = getControlFromName(c, name)
                        If Not ctrl Is Nothing AndAlso ctrl.Name.ToUpper.Trim = name.ToUpper.Trim Then
                            getControlFromName = ctrl
                            Exit Function
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

End Module
