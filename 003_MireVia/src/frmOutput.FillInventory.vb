' Fills the tabs of the computer detail form for the computer in m_intComputerID. Each filler
' reads one of two sources: database queries through objDB, keyed on the computer ID, or the
' cached computersHash row, whose delimited string columns are split into list entries.
' fillDevices, fillNetwork and fillHardware call their per-list fillers one by one, each inside
' its own empty Catch, so one failing list does not stop the rest. Several fillers keep side data
' in form fields (m_DriveSmartStatus, m_videoDetails, m_printerAttribs, m_nicIPs, m_nicGateways,
' m_PendingCommands, m_ActiveCommands), which the selection-driven fillers read later, so a list
' must be filled before its details can be shown.
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class frmOutput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the computer's installed software by name, with alternating row colors, then appends
    ''' one summary row with the table's Last_date and the summed size of all rows.
    ''' </summary>
    Private Sub fillSoftware()
        With lstSoftware
            .BeginUpdate()
            .Items.Clear()
            ' Removing the sorter keeps the rows in the query's order, and the Tag records which
            ' computer the list currently shows.
            .ListViewItemSorter = Nothing
            .Tag = m_intComputerID
        End With

        ' Each row's color is whatever swapColor returns for the previous row's color, starting
        ' from WhiteSmoke.
        Dim rowColor As Color = Color.WhiteSmoke
        Dim sSql As String = "select ComputerID, Name, Location, DateInstalled, Size from software where ComputerID = '" & m_intComputerID & "' Order by Name ASC"
        Dim ds As DataSet = objDB.ExecuteDataTable(sSql)

        Dim li As ListViewItem
        Dim totalSoftware As Long = 0
        If ds IsNot Nothing Then
            If ds.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In ds.Tables(0).Rows
                    rowColor = swapColor(rowColor)

                    li = lstSoftware.Items.Add(row("Name").ToString)
                    li.ImageIndex = 32
                    li.SubItems.Add(row("Location").ToString)
                    li.SubItems.Add(row("DateInstalled").ToString)
                    ' Sizes are shown in MB with thousands separators: 1234 becomes "1,234 M".
                    ' Because the "#,#" format prints nothing for zero, a size of 0 shows as " M".
                    li.SubItems.Add(CInt(row("Size")).ToString("#,#") & " M")
                    li.BackColor = rowColor
                    li = Nothing
                    ' The running total is a Long, so the sum of many rows cannot overflow, but
                    ' each single Size still passes through CInt.
                    totalSoftware = totalSoftware + CInt(row("Size"))
                Next
            End If
        End If


        ' The summary row is added even when the query returns no rows. Its cells line up under
        ' the columns: "LastUpdate" under Name, the date under Location, the label under
        ' DateInstalled and the total under Size. A total of 0 again shows as " M".
        li = lstSoftware.Items.Add("LastUpdate")
        li.SubItems.Add(objDB.GetSQL("Select Last_date from Software where computerid=" & m_intComputerID, "-9999"))
        li.SubItems.Add("Total Size")
        li.SubItems.Add(totalSoftware.ToString("#,#") & " M")
        li = Nothing

        ' Column widths are set only after all rows exist, so they can fit the widest cell.
        setColumnWidth(lstSoftware)
        lstSoftware.EndUpdate()
    End Sub
    ''' <summary>
    ''' Lists the computer's local and network drives, remembers each drive's SmartStatus by
    ''' DriveID, and fills the system-drive pie chart and labels from the drive whose letter matches
    ''' WinDir.
    ''' </summary>
    Private Sub fillDrives()
        With lstDrives
            .BeginUpdate()
            .Items.Clear()
            .ListViewItemSorter = Nothing
            .Tag = m_intComputerID
        End With

        ' The Finally makes sure EndUpdate runs even if a row throws; otherwise the list would
        ' stay frozen in update mode.
        Try
        ' The status map is cleared so it holds only this computer's drives.
        m_DriveSmartStatus.Clear()

        Dim rowColor As Color = Color.WhiteSmoke
        ' The UNION needs both halves to have the same columns. Network drives therefore get
        ' constant values: zero Size and Free, 'NetFS' as the file system, Missing 0 and an empty
        ' SmartStatus. The Order By then sorts both kinds of drive together by Letter.
        Dim sSql As String = "select DriveID,Letter,Size,Free,FileSystem,Model,Missing,SmartStatus from drives " & _
                             "where ComputerID = '" & m_intComputerID & "' UNION " & _
                             "select DriveID,Letter,0 as Size,0 as Free,'NetFS' as FileSystem,Model,0 as Missing,'' as SmartStatus from networkdrives " & _
                             "where ComputerID = " & m_intComputerID & " order by Letter ASC"

        Dim ds As DataSet = objDB.ExecuteDataTable(sSql)

        If ds IsNot Nothing Then
            If ds.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In ds.Tables(0).Rows
                    rowColor = swapColor(rowColor)

                    Dim li As ListViewItem
                    li = lstDrives.Items.Add(row("DriveID").ToString)

                    ' With item style used for the sub-items, the BackColor set below colors the
                    ' whole row.
                    li.UseItemStyleForSubItems = True

                    'image based on smart status
                    If row.Item("SmartStatus").ToString.StartsWith("CD") Then
                        li.ImageIndex = 14
                    ElseIf row.Item("SmartStatus").ToString.StartsWith("USB") Then
                        li.ImageIndex = 13
                    ElseIf row.Item("SmartStatus").ToString.StartsWith("UNK") Then
                        li.ImageIndex = 25
                    Else
                        ' An empty SmartStatus, as every network-drive row has, lands in this
                        ' branch.
                        li.ImageIndex = 12
                    End If

                    li.SubItems.Add(row("Letter").ToString & ":")
                    li.SubItems.Add(row("Size").ToString & " M")
                    li.SubItems.Add(row("Free").ToString & " M")
                    li.SubItems.Add(row("FileSystem").ToString)
                    li.SubItems.Add(row("Model").ToString) 'model

                    ' Only the first row for a given DriveID is recorded, so a repeated DriveID
                    ' keeps its first status. CInt requires DriveID to be numeric here, although
                    ' fillDrivesInfo later receives the ID as a string.
                    If Not m_DriveSmartStatus.Contains(CInt(row.Item("DriveID"))) Then
                        m_DriveSmartStatus.Add(CInt(row.Item("DriveID")), row.Item("SmartStatus").ToString)
                    End If

                    ' A missing drive overrides the alternating color and the image chosen above.
                    ' rowColor has still advanced for this row, so the alternation carries on with
                    ' the next row.
                    If CInt(row("Missing")) = 1 Then
                        li.BackColor = Color.FromArgb(CInt(g_configColors("MissingDrive")))
                        li.ImageIndex = 26
                    Else
                        li.BackColor = rowColor
                    End If


                    ' The system drive is the row whose Letter equals the first character of
                    ' WinDir; for WinDir "C:\Windows" that is "C". Network drives share the same
                    ' Letter column and so can also match.
                    If row("Letter").ToString = Strings.Left(computersHash("WinDir").ToString, 1) Then
                        ' The pie's first value is the whole size and its second is the used part;
                        ' Colors(1) is for used space and Colors(0) for free space, as set below.
                        pieDrive.Values(0) = CInt(row("Size"))
                        pieDrive.Values(1) = CInt(row("Size")) - CInt(row("Free"))
                        lblSystemDrive.Text = "System Drive [ " & row("Letter").ToString & " ]"
                        lblModel.Text = row("Model").ToString
                        lblFileSystem.Text = row("FileSystem").ToString
                        ' Size and Free are in MB, so dividing by 1024 gives GB. Rounding keeps
                        ' two decimals, but "#,#" prints whole numbers, so 13,056 MB (12.75 GB)
                        ' shows as "13 GB". Anything under 0.5 GB prints as an empty number.
                        lblFreeGB.Text = (Math.Round(CDbl(row("Free")) / 1024, 2)).ToString("#,#") & " GB"
                        lblUsedGB.Text = (Math.Round(((CDbl(row("Size")) - CDbl(row("Free"))) / 1024), 2)).ToString("#,#") & " GB"
                        lblCapacityGB.Text = (Math.Round((CDbl(row("Size")) / 1024), 2)).ToString("#,#") & " GB"
                        pieDrive.Colors(1) = Color.FromArgb(CInt(g_configColors("DriveUsed")))
                        pieDrive.Colors(0) = Color.FromArgb(CInt(g_configColors("DriveFree")))

                        ' The legend keys take the same colors as the pie, so both stay in step
                        ' with g_configColors.
                        keyUsedSpace.FillColor = pieDrive.Colors(1)
                        keyFreeSpace.FillColor = pieDrive.Colors(0)
                    End If
                    li = Nothing

                Next
            End If
        End If


        ' The footer row leaves the first five cells empty and puts the table's Last_date in the
        ' sixth column, under Model.
        Dim liMain As ListViewItem = lstDrives.Items.Add("")
        liMain.SubItems.Add("")
        liMain.SubItems.Add("")
        liMain.SubItems.Add("")
        liMain.SubItems.Add("")
        liMain.SubItems.Add("LastUpdate: " & objDB.GetSQL("Select Last_date from Drives where computerid=" & m_intComputerID, "-9999"))
        liMain = Nothing

        setColumnWidth(lstDrives)

        ' Because the footer was just added, Count is at least one here. The first row is the
        ' first drive when the computer has drives, and otherwise the footer itself.
        If lstDrives.Items.Count > 0 Then
            lstDrives.Items(0).Selected = True
        End If
        Finally
            lstDrives.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' Shows one drive's defragmentation analysis as a drawing and tooltip on pbDefragDisplay, then
    ''' lists the drive's SMART attributes, worst-threshold ones first.
    ''' </summary>
    Private Sub fillDrivesInfo(ByVal driveID As String)
        'Fills SMART and Defragmentation information...

        'SMART FILL
        'DefragAPI FILL
        'Hashtable Columns:
        'ClusterSize
        'UsedSpace
        'FreeSpace
        'FreePercent
        'TotalFrag
        'FileFrag
        'FreeFrag
        'TotalFiles
        'AvgFileSize
        'TotalFragFiles
        'ExcessFileFrag
        'AvgFragFile
        'PageFileSize
        'PageFileFrag
        'TotalFolders
        'FragFolders
        'ExcessFolderFrag
        'MFTSize
        'MFTrecords
        'MFTPercent
        'MFTFrag

        Dim retVal As String
        Dim cmd As String

        'DEFRAG Start ***************************************************************************
        Dim drvDefrag As Hashtable = objDB.getRowSet("select * from defragmentation where driveID='" & Replace(Replace(driveID, "\", "\\"), "'", "''") & "'")
        ' The driveID in the query above has each backslash and each single quote doubled inside
        ' the string literal; the SMART query below does the same. A missing or empty row set
        ' takes the Else branch.
        If drvDefrag IsNot Nothing AndAlso drvDefrag.Count > 0 Then
            ' FileFrag and FreeFrag are percentages, and scaling by 0.01 turns them into
            ' fractions: 12 becomes 0.12.
            SetDefragImage(pbDefragDisplay, CInt(drvDefrag("Volumesize")), CInt(drvDefrag("UsedSpace")), CInt(drvDefrag("PageFileSize")), CInt(drvDefrag("MFTSize")), CInt(drvDefrag("PageFileFrag")), CInt(drvDefrag("MFTFrag")), CDbl(drvDefrag("FileFrag")) * 0.01, CDbl(drvDefrag("FreeFrag")) * 0.01)

            ' Volume, used and free space are divided by 1,048,576 and labelled GB, so the stored
            ' values are in KB: 1,048,576 becomes "1 GB". Page file and MFT sizes are divided by
            ' 1024 and labelled MB. The integer division truncates, so 1,572,864 also shows "1
            ' GB", and a zero result prints blank under "#,#".
            retVal = "                         Analysis" & vbCrLf & _
            "Volume size                                 = " & (CInt(drvDefrag("Volumesize")) \ 1048576).ToString("#,#") & " GB" & vbCrLf & _
            "Cluster size                                 = " & CInt(drvDefrag("ClusterSize")).ToString("#,#") & " KB" & vbCrLf & _
            "Used space                                 = " & (CInt(drvDefrag("UsedSpace")) \ 1048576).ToString("#,#") & " GB" & vbCrLf & _
            "Free space                                  = " & (CInt(drvDefrag("FreeSpace")) \ 1048576).ToString("#,#") & " GB" & vbCrLf & _
            "Percent free space                     = " & CStr(drvDefrag("FreePercent")) & " %" & vbCrLf & vbCrLf & _
            "                          Volume" & vbCrLf & _
            "Total fragmentation                    = " & CStr(drvDefrag("TotalFrag")) & " %" & vbCrLf & _
            "File fragmentation                       = " & CStr(drvDefrag("FileFrag")) & " %" & vbCrLf & _
            "Free space fragmentation           = " & CStr(drvDefrag("FreeFrag")) & " %" & vbCrLf & vbCrLf & _
            "                          Files" & vbCrLf & _
            "Total Files                                   = " & CInt(drvDefrag("TotalFiles")).ToString("#,#") & vbCrLf & _
            "Average file size                         = " & CInt(drvDefrag("AvgFileSize")).ToString("#,#") & " KB" & vbCrLf & _
            "Total fragmented files                 = " & CInt(drvDefrag("TotalFragFiles")).ToString("#,#") & vbCrLf & _
            "Total excess fragments               = " & CInt(drvDefrag("ExcessFileFrag")).ToString("#,#") & vbCrLf & _
            "Average fragments per file         = " & CInt(drvDefrag("AvgFragFile")).ToString("#,#") & vbCrLf & vbCrLf & _
            "                         Pagefile" & vbCrLf & _
            "Pagefile size                                = " & (CInt(drvDefrag("PageFileSize")) \ 1024).ToString("#,#") & " MB" & vbCrLf & _
            "Total Fragments                          = " & CInt(drvDefrag("PageFileFrag")).ToString("#,#") & vbCrLf & vbCrLf & _
            "                         Folders" & vbCrLf & _
            "Total Folders                               = " & CInt(drvDefrag("TotalFolders")).ToString("#,#") & vbCrLf & _
            "Fragmented Folders                    = " & CInt(drvDefrag("FragFolders")).ToString("#,#") & vbCrLf & _
            "Excess folder fragments             = " & CInt(drvDefrag("ExcessFolderFrag")).ToString("#,#") & vbCrLf & vbCrLf & _
            "                   Master File Table (MFT)" & vbCrLf & _
            "Total MFT size                             = " & (CInt(drvDefrag("MFTSize")) \ 1024).ToString("#,#") & " MB" & vbCrLf & _
            "MFT record count                        = " & CInt(drvDefrag("MFTrecords")).ToString("#,#") & vbCrLf & _
            "Percent MFT in use                      = " & (CStr(drvDefrag("MFTPercent"))) & vbCrLf & _
            "Total MFT fragments                   = " & CInt(drvDefrag("MFTFrag")).ToString("#,#") & vbCrLf

            drvDefrag.Clear()
            drvDefrag = Nothing
        Else
            retVal = "Defragmentation data is unavailable." & vbCrLf & "Windows XP,2003 is required to recieve defrag data."
            ' Clearing the image keeps the previously selected drive's picture from remaining next
            ' to the unavailable-data text.
            pbDefragDisplay.Image = Nothing
        End If

        ' The tooltip always gets a text: either the analysis or the unavailable message.
        ttMain.SetToolTip(pbDefragDisplay, retVal)

        'DEFRAG End ***************************************************************************

        With lstSmart
            .BeginUpdate()
            .Items.Clear()
            .ListViewItemSorter = Nothing
            .Tag = m_intComputerID
        End With

        ' Each attribute value is joined to its name and description through attributeID. Sorting
        ' by threshold descending puts attributes with meaningful thresholds first.
        cmd = "Select sn.Name,s.Value,s.Worst,s.Threshold,sn.Description from SmartAttributes s, smartattributenames sn " & _
                "where s.attributeID=sn.attributeID and DriveID='" & Replace(Replace(driveID, "\", "\\"), "'", "''") & "' order by s.threshold DESC"
        Dim ds As DataSet = objDB.ExecuteDataTable(cmd)

        If ds IsNot Nothing Then
            If ds.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In ds.Tables(0).Rows
                    Dim li As ListViewItem = lstSmart.Items.Add(FormatString(row(0).ToString, FormatStringType.ToLowerUpperFirst))
                    Dim fore As Color
                    ' An attribute is red when its Worst value has dropped below a positive
                    ' Threshold. For example, Worst 90 with Threshold 97 is red, while Worst 90
                    ' with Threshold 0 stays black.
                    If CInt(row(2)) < CInt(row(3)) And CInt(row(3)) > 0 Then
                        fore = Color.Red
                    Else
                        fore = Color.Black
                    End If
                    li.ForeColor = fore
                    ' Turning off item style for sub-items lets each cell keep its own ForeColor,
                    ' which is why every sub-item is colored one by one below.
                    li.UseItemStyleForSubItems = False
                    li.SubItems.Add(row(1).ToString()).ForeColor = fore
                    li.SubItems.Add(row(2).ToString()).ForeColor = fore
                    li.SubItems.Add(row(3).ToString()).ForeColor = fore
                    li.SubItems.Add(row(4).ToString()).ForeColor = fore
                    li = Nothing
                Next
            End If
        End If
        setColumnWidth(lstSmart)
        lstSmart.EndUpdate()
        ds = Nothing
    End Sub
    ''' <summary>
    ''' Fills each device list on its own. An exception in one filler is swallowed so the following
    ''' lists still get filled.
    ''' </summary>
    Private Sub fillDevices()
        Try : fillDevices_USB() : Catch : End Try
        Try : fillDevices_COMPorts() : Catch : End Try
        Try : fillDevices_Sound() : Catch : End Try
        Try : fillDevices_SCSI() : Catch : End Try
        Try : fillDevices_Video() : Catch : End Try
        Try : fillDevices_Modems() : Catch : End Try
        Try : fillDevices_CPU() : Catch : End Try
        Try : fillDevices_TapeDrives() : Catch : End Try
        Try : fillDevices_Memory() : Catch : End Try
    End Sub
    ''' <summary>
    ''' Fills the network lists in turn, each isolated from the others' failures.
    ''' </summary>
    Private Sub fillNetwork()
        Try : fillNIC() : Catch : End Try
        Try : fillDNS() : Catch : End Try
        Try : fillIPs() : Catch : End Try
        Try : fillPorts() : Catch : End Try
        Try : fillNicShares() : Catch : End Try
        Try : fillNicBrowseList() : Catch : End Try
    End Sub
    ''' <summary>
    ''' Fills the BIOS fields and the resource lists, each isolated from the others' failures.
    ''' </summary>
    Private Sub fillHardware()

        Try : fillBios() : Catch : End Try
        Try : fillAddresses() : Catch : End Try
        Try : fillIRQs() : Catch : End Try
        Try : fillDMAs() : Catch : End Try

    End Sub
    ''' <summary>
    ''' Puts the parallel ports and then the serial ports into one list, both ":" separated in
    ''' computersHash, with a different image for each kind.
    ''' </summary>
    Private Sub fillDevices_COMPorts()
        Dim arRows() As String
        Dim row As String

        lstCOMPorts.Items.Clear()
        arRows = SplitString(computersHash("Parallel").ToString, ":")
        ' The Nothing check covers SplitString giving no array.
        If arRows IsNot Nothing Then
            For Each row In arRows
                ' Empty pieces, such as the one after a trailing delimiter, are skipped.
                If row <> "" Then
                    lstCOMPorts.Items.Add(row).ImageIndex = 22
                End If
            Next
        End If

        arRows = SplitString(computersHash("Serial").ToString, ":")
        If arRows IsNot Nothing Then
            For Each row In arRows
                If row <> "" Then
                    lstCOMPorts.Items.Add(row).ImageIndex = 23
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' USB, sound, SCSI, tape and modem lists each hand their computersHash column and their own
    ''' image index to fillDeviceList.
    ''' </summary>
    Private Sub fillDevices_USB()
        fillDeviceList(lstUSB, computersHash("USB").ToString, 20)

    End Sub
    Private Sub fillDevices_Sound()
        fillDeviceList(lstSound, computersHash("Sound").ToString, 18)
    End Sub
    Private Sub fillDevices_SCSI()
        fillDeviceList(lstSCSI, computersHash("SCSI").ToString, 17)
    End Sub
    Private Sub fillDevices_TapeDrives()
        fillDeviceList(lstTapes, computersHash("Tape").ToString, 19)
    End Sub
    Private Sub fillDevices_Modems()
        fillDeviceList(lstModems, computersHash("Modems").ToString, 16)
    End Sub
    ''' <summary>
    ''' Lists video adapters from the Video column: "|" separated rows, each holding five ":"
    ''' separated fields. The second field is kept in m_videoDetails under the adapter name for
    ''' fillDevices_VideoDetails.
    ''' </summary>
    Private Sub fillDevices_Video()
        Dim arRows(), arCols() As String
        Dim row As String

        'Name, Value, xres, yres, refrate
        With lstVideo
            .BeginUpdate()
            .Items.Clear()
            .ListViewItemSorter = Nothing
            .Tag = m_intComputerID
        End With

        Try
        ' The detail map is cleared so names from a previously shown computer do not linger.
        m_videoDetails.Clear()
        arRows = SplitString(computersHash("Video").ToString, "|")
        If arRows IsNot Nothing Then

            For Each row In arRows
                If row <> "" Then
                    arCols = SplitString(row, ":")
                    If arCols IsNot Nothing Then
                        ' Only rows with exactly five fields are shown. A row such as "A:B:C:D" is
                        ' skipped, and so is one whose details contain an extra ":".
                        If arCols.Length = 5 Then
                            Dim li As ListViewItem = lstVideo.Items.Add(arCols(0).ToString)
                            li.ImageIndex = 21
                            Try
                                ' If Add fails, the row is still listed and any details stored
                                ' earlier under that name are kept.
                                m_videoDetails.Add(arCols(0).ToString, arCols(1).ToString)
                            Catch
                            End Try

                            li.SubItems.Add(arCols(2).ToString)
                            li.SubItems.Add(arCols(3).ToString)
                            li.SubItems.Add(arCols(4).ToString)

                            li = Nothing
                        End If
                    End If
                End If
            Next
        End If
        setColumnWidth(lstVideo)
        Finally
            lstVideo.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' Shows the details of the selected video adapter: its name followed by the string stored for
    ''' it, handed to fillDeviceList. The selected name must have been stored by fillDevices_Video,
    ''' because a missing entry has no value to call ToString on.
    ''' </summary>
    Private Sub fillDevices_VideoDetails()
        If lstVideo.SelectedItems.Count = 0 Then Return

        Dim devDetails As String = lstVideo.SelectedItems.Item(0).Text & m_videoDetails.Item(lstVideo.SelectedItems.Item(0).Text).ToString
        fillDeviceList(lstVideoDetails, devDetails, 0)
    End Sub
    ''' <summary>
    ''' Lists processors from the Processors column ("|" rows of ":" fields). Architecture and type
    ''' codes are turned into text through getProcessorArch and getProcessorType, and the CPU meter
    ''' is set from CPUUsage.
    ''' </summary>
    Private Sub fillDevices_CPU()
        Dim arRows(), arCols() As String
        Dim row As String

        With lstProcessors
            .BeginUpdate()
            .Items.Clear()
            .ListViewItemSorter = Nothing
            .Tag = m_intComputerID
        End With

        Try
        arRows = SplitString(computersHash("Processors").ToString, "|")
        If arRows IsNot Nothing Then

            Dim rowColor As Color = Color.WhiteSmoke
            For Each row In arRows
                ' In Visual Basic a String compared with Nothing is compared as an empty string,
                ' so both tests agree and a row is used exactly when it is not empty.
                If (row <> "" OrElse row <> Nothing) Then
                    Try

                        arCols = SplitString(row, ":")
                        ' A row needs eight fields. A shorter one throws partway through, the
                        ' Catch below logs it, and the item already added for that row stays in
                        ' the list.
                        Dim li As ListViewItem = lstProcessors.Items.Add(arCols(0))
                        li.ImageIndex = 8
                        li.SubItems.Add(getProcessorArch(CInt(arCols(1))).ToString)
                        li.SubItems.Add(arCols(2))
                        li.SubItems.Add(arCols(3))
                        li.SubItems.Add(getProcessorType(CInt(arCols(4))).ToString)
                        li.SubItems.Add(arCols(5))
                        li.SubItems.Add(arCols(6))
                        li.SubItems.Add(arCols(7))
                        rowColor = swapColor(rowColor)
                        li.BackColor = rowColor
                        li = Nothing

                        ' The meter is set again for every processor, so its caption ends up with
                        ' the last processor's third field. For CPUUsage 37 and a field of "2400",
                        ' the caption reads "CPU Usage 37%/2400mhz".
                        barMeter.Total = 100
                        barMeter.Value = CInt(computersHash("CPUUsage"))

                        barMeter.Caption = "CPU Usage " & barMeter.Value & "%" & "/" & arCols(2) & "mhz"

                        barMeter.FillColor = Color.FromArgb(CType(g_configColors("CPUBar"), Integer))
                        barMeter.HatchColor = Color.Black

                    Catch ex As Exception
                        ' The log entry names the method that threw, and the loop moves on to the
                        ' next processor.
                        g_Logger.LogEvent(ex.TargetSite.Name() & " " & ex.Message, Nothing)
                    End Try
                End If
            Next
        End If
        setColumnWidth(lstProcessors)
        Finally
            lstProcessors.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' The computer's ID as the @id value of the queries below.
    ''' </summary>
    Private Function idParam() As MySql.Data.MySqlClient.MySqlParameter
        ' A new parameter object is built on each call, so each query gets the computer ID current
        ' at that moment.
        Return New MySql.Data.MySqlClient.MySqlParameter("@id", m_intComputerID)
    End Function
    ''' <summary>
    ''' Fills a list box with the pieces of a computers column, empty pieces left out.
    ''' </summary>
    Private Sub fillListBox(ByVal list As ListBox, ByVal column As String, ByVal delimiter As String)
        list.Items.Clear()
        ' Pieces that are blank after trimming are skipped, but kept pieces are added untrimmed:
        ' "COM1: :COM2" gives "COM1" and "COM2".
        For Each strItem As String In Split(computersHash(column).ToString, delimiter)
            If strItem.Trim <> "" Then list.Items.Add(strItem)
        Next
    End Sub
    Private Sub fillComments()
        txtComment.Text = computersHash("Comment").ToString
    End Sub
    ''' <summary>
    ''' Client, location and asset tag, and the client's contacts: the one named after this
    ''' computer comes first, then those of its location.
    ''' </summary>
    Private Sub fillPCID()
        ' Each Tag keeps the numeric ID and each Text the name looked up from it.
        txtClientID.Tag = CInt(computersHash("ClientID"))
        txtClientID.Text = getClientName(CInt(computersHash("ClientID")), objDB)
        txtLocationID.Tag = CInt(computersHash("LocationID"))
        txtLocationID.Text = getLocationName(CInt(computersHash("LocationID")), objDB)
        txtAssetTag.Text = computersHash("AssetTag").ToString
        cbxContacts.Items.Clear()
        ' Each combo item is the contact's full name, a CHAR(0) separator and the ContactID, the
        ' form of item GetIDFromCombo is handed below. In MySQL the comparisons in Order By give 1
        ' or 0, so Desc puts the contact whose NetBiosName equals the computer name first, then
        ' contacts at the same location, and then the rest by last name.
        Dim dsContacts As DataSet = objDB.ExecuteDataTable("Select CONCAT(contacts.FirstName,' ',contacts.LastName,CHAR(0),contacts.ContactID) From contacts, computers " & _
            "Where computers.ComputerID=@id And contacts.ClientID=computers.ClientID " & _
            "Order By contacts.NetBiosName=computers.Name Desc, contacts.LocationID=computers.LocationID Desc, contacts.LastName", idParam)
        If dsContacts IsNot Nothing AndAlso dsContacts.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In dsContacts.Tables(0).Rows
                cbxContacts.Items.Add(row(0).ToString)
            Next
            ' The first contact is selected and shown at once. With no contacts the combo stays
            ' empty and the contact boxes keep their earlier text.
            cbxContacts.SelectedIndex = 0
            fillContact(GetIDFromCombo(cbxContacts))
        End If
    End Sub
    ''' <summary>
    ''' Shows one contact in the contact boxes.
    ''' </summary>
    Private Sub fillContact(ByVal ContactID As Integer)
        Dim dsContact As DataSet = objDB.ExecuteDataTable("Select FirstName,LastName,Phone,Cell,Email,Fax From contacts Where ContactID=@contact", _
            New MySql.Data.MySqlClient.MySqlParameter("@contact", ContactID))
        ' When no contact row comes back, the boxes are left unchanged.
        If dsContact Is Nothing OrElse dsContact.Tables(0).Rows.Count = 0 Then Exit Sub
        With dsContact.Tables(0).Rows(0)
            txtCFN.Text = .Item(0).ToString
            txtCLN.Text = .Item(1).ToString
            txtCPhone.Text = .Item(2).ToString
            txtCCell.Text = .Item(3).ToString
            txtCEmail.Text = .Item(4).ToString
            txtCFax.Text = .Item(5).ToString
        End With
    End Sub
    ''' <summary>
    ''' The users logged on ("|" separated), in the order the screen shots are numbered, and the
    ''' computer's accounts (":" separated).
    ''' </summary>
    Private Sub fillPCLogin()
        txtName.Text = computersHash("Name").ToString
        txtDomain.Text = computersHash("Domain").ToString
        cbxUserName.Items.Clear()
        ' Blank user entries are skipped; the first user, if any, is selected.
        For Each strUser As String In Split(computersHash("Username").ToString, "|")
            If strUser.Trim <> "" Then cbxUserName.Items.Add(strUser)
        Next
        If cbxUserName.Items.Count > 0 Then cbxUserName.SelectedIndex = 0
        fillListBox(lstUsers, "UserAccounts", ":")
    End Sub
    ''' <summary>
    ''' The memory meter: the part of TotalMemory (MB) not available.
    ''' </summary>
    Private Sub fillUsage()
        ' Val reads the leading number of the text and gives 0 when there is none, so a
        ' non-numeric total takes the zero branch below and never divides by zero.
        Dim intTotal As Integer = CInt(Val(computersHash("TotalMemory").ToString))
        barMemory.Total = 100
        If intTotal > 0 Then
            ' For TotalMemory 2048 and MemoryAvail 512, the value is 100 × 1536 / 2048 = 75, and
            ' the caption becomes "Memory Usage 75%/2048mb".
            barMemory.Value = CInt(100 * (intTotal - CInt(Val(computersHash("MemoryAvail").ToString))) / intTotal)
        Else
            barMemory.Value = 0
        End If
        barMemory.Caption = "Memory Usage " & barMemory.Value & "%" & "/" & intTotal & "mb"
        barMemory.FillColor = Color.FromArgb(CType(g_configColors("MEMBar"), Integer))
        barMemory.HatchColor = Color.Black
    End Sub
    ''' <summary>
    ''' Also reads the status interval (minutes) of the location's schedule, which the status
    ''' timer counts down from LastContact.
    ''' </summary>
    Private Sub fillSysInfo()
        txtOS.Text = computersHash("OS").ToString
        txtVersion.Text = computersHash("Version").ToString
        txtWinDir.Text = computersHash("WinDir").ToString
        txtTimeZone.Text = computersHash("TimeZone").ToString
        txtPCDate.Text = computersHash("PCDate").ToString
        txtServiceVersion.Text = computersHash("ServiceVersion").ToString
        txtLastContact.Text = computersHash("LastContact").ToString
        txtWindowsUpdate.Text = computersHash("WindowsUpdate").ToString
        fillDeviceList(lvLicenses, computersHash("Licenses").ToString)
        ' The interval comes from the schedule of the computer's location, reached through
        ' computers, locations and schedule.
        m_intUpdateInterval = CInt(objDB.GetValue("Select schedule.Schedule From schedule, locations, computers Where locations.LocationID=computers.LocationID " & _
            "And locations.Schedule=schedule.ScheduleID And computers.ComputerID=@id", "0", idParam))
    End Sub
    Private Sub fillBios()
        txtBiosName.Text = computersHash("BiosName").ToString
        txtBiosVer.Text = computersHash("BiosVer").ToString
        txtBiosMFG.Text = computersHash("BiosMFG").ToString
        txtBiosFlash.Text = computersHash("BiosFlash").ToString
    End Sub
    Private Sub fillLTOptions()
        getFlags()
    End Sub
    ''' <summary>
    ''' Count is how many other computers run the same program; the Tag keeps the loaded modules
    ''' for the details list.
    ''' </summary>
    Private Sub fillProcesses()
        ' The sorter is removed only after clearing, so the rows keep the query's name order.
        lstProcesses.BeginUpdate()
        lstProcesses.Items.Clear()
        lstProcesses.ListViewItemSorter = Nothing
        ' The subquery counts the distinct other computers that have a process with the same name.
        ' For a name also running on two other computers, the count is 2. It sits between ProcPath
        ' and Args, at column 7.
        Dim dsProcesses As DataSet = objDB.ExecuteDataTable("Select p.Name,p.ProcID,p.Priority,p.CreationDate,p.CPUTime,p.MemSize,p.ProcPath," & _
            "(Select Count(Distinct o.ComputerID) From processes o Where o.Name=p.Name And o.ComputerID<>p.ComputerID),p.Args,p.Modules " & _
            "From processes p Where p.ComputerID=@id Order By p.Name", idParam)
        If dsProcesses IsNot Nothing Then
            Dim rowColor As Color = Color.WhiteSmoke
            For Each row As DataRow In dsProcesses.Tables(0).Rows
                rowColor = swapColor(rowColor)
                Dim li As ListViewItem = lstProcesses.Items.Add(row(0).ToString)
                ' Columns 1 to 8 become the sub-items; column 9, the module list, goes into the
                ' Tag instead of being shown.
                For i As Integer = 1 To 8
                    li.SubItems.Add(row(i).ToString)
                Next
                li.Tag = row(9).ToString
                li.BackColor = rowColor
            Next
        End If
        setColumnWidth(lstProcesses)
        lstProcesses.EndUpdate()
    End Sub
    ''' <summary>
    ''' The computer's printers by name, each a Hashtable of its printers row.
    ''' </summary>
    Private Function getPrinters() As Hashtable
        ' Each printer becomes a Hashtable of its column values as strings, stored under its Name.
        ' Two printers with the same name leave only the last one, and the query's name order is
        ' lost in the outer Hashtable.
        Dim htPrinters As New Hashtable
        Dim dsPrinters As DataSet = objDB.ExecuteDataTable("Select Name,Attributes,PortName,Resolution,PaperTypes,User From printers Where ComputerID=@id Order By Name", idParam)
        If dsPrinters IsNot Nothing Then
            For Each row As DataRow In dsPrinters.Tables(0).Rows
                Dim htPrinter As New Hashtable
                For Each col As DataColumn In dsPrinters.Tables(0).Columns
                    htPrinter(col.ColumnName) = row(col).ToString
                Next
                htPrinters(row("Name").ToString) = htPrinter
            Next
        End If
        Return htPrinters
    End Function
    Private Sub fillPrinters()
        lstPrinters.BeginUpdate()
        lstPrinters.Items.Clear()
        m_printerAttribs.Clear()
        ' printersHash is expected to hold one Hashtable per printer, keyed by the same column
        ' names getPrinters uses.
        For Each htPrinter As Hashtable In printersHash.Values
            Dim li As ListViewItem = lstPrinters.Items.Add(htPrinter("Name").ToString)
            li.SubItems.Add(htPrinter("PortName").ToString)
            li.SubItems.Add(htPrinter("Resolution").ToString)
            li.SubItems.Add(htPrinter("PaperTypes").ToString)
            li.Tag = htPrinter("Name").ToString
            ' The printer's Attributes string is stored under its name, which fillPrinterAttribs
            ' looks up through the selected row's Tag.
            m_printerAttribs(li.Tag) = htPrinter("Attributes").ToString
        Next
        ' Ascending sorting restores name order, since enumerating the printers Hashtable gives no
        ' order.
        lstPrinters.Sorting = SortOrder.Ascending
        setColumnWidth(lstPrinters)
        lstPrinters.EndUpdate()
    End Sub
    ''' <summary>
    ''' Ticks what the selected printer can do. Attributes lists the printer's capabilities as
    ''' the numbers Windows gives them (1 Other, 2 Color ... 21 Quality Low), comma separated.
    ''' </summary>
    Private Sub fillPrinterAttribs()
        ' Slot 0 is Nothing so that a capability number is its index in the array; valid numbers
        ' are 1 to 21.
        Dim chkCapabilities() As CheckBox = {Nothing, chkOther, chkColor, chkDuplex, chkCopies, chkCollation, chkStapling, chkTransparency, chkPunch, chkCover, chkBind, _
            chkBlack_and_White, chkOne_Sided, chkTwo_Sided_Long, chkTwo_Sided_Short, chkPortrait, chkReverse_Portrait, chkLandscape, chkReverse_Landscape, _
            chkQuality_High, chkQuality_Normal, chkQuality_Low}
        ' All boxes are cleared first, so with no printer selected they all end up unchecked.
        For i As Integer = 1 To chkCapabilities.Length - 1
            chkCapabilities(i).Checked = False
        Next
        If lstPrinters.SelectedItems.Count = 0 Then Exit Sub
        ' Numbers outside 1–21, zero and non-numeric pieces are ignored. The string "2, 4,99"
        ' ticks chkColor and chkCopies only.
        For Each strCapability As String In CStr(m_printerAttribs(lstPrinters.SelectedItems(0).Tag)).Split(","c)
            Dim intCapability As Integer
            If Integer.TryParse(strCapability.Trim, intCapability) AndAlso intCapability > 0 AndAlso intCapability < chkCapabilities.Length Then
                chkCapabilities(intCapability).Checked = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' The computer's startup items with their definition, keyed by their position, which is the
    ''' Tag of their row in lstStartup.
    ''' </summary>
    Private Function getStartup() As Hashtable
        ' Keys are 0, 1, 2 and so on, because each item is added under the current Count. The left
        ' join keeps items without a definition, giving them '' and 0 defaults. Their NULL
        ' definition name sorts first in MySQL's ascending order.
        Dim htStartup As New Hashtable
        Dim dsStartup As DataSet = objDB.ExecuteDataTable("Select a.Name,a.`Value`,a.Filename,IFNULL(d.Name,''),IFNULL(d.LType,0),IFNULL(d.RemoveMethod,0),IFNULL(d.Location,'') " & _
            "From autostartup a Left Join autostartupdefs d On d.AutoDefID=a.AutoDefID Where a.ComputerID=@id Order By d.Name,a.Name", idParam)
        If dsStartup IsNot Nothing Then
            For Each row As DataRow In dsStartup.Tables(0).Rows
                htStartup.Add(htStartup.Count, New clsStartup(row(0).ToString, row(1).ToString, row(2).ToString, row(3).ToString, CInt(row(4)), CInt(row(5)), row(6).ToString))
            Next
        End If
        Return htStartup
    End Function
    Private Sub fillStartup()
        lstStartup.BeginUpdate()
        lstStartup.Items.Clear()
        lstStartup.ListViewItemSorter = Nothing
        ' The loop reads keys 0 to Count−1 and relies on the contiguous integer keys that
        ' getStartup produces. A non-integer or missing key would give Nothing.
        For i As Integer = 0 To startupHash.Count - 1
            Dim objStartup As clsStartup = CType(startupHash(i), clsStartup)
            Dim li As ListViewItem = lstStartup.Items.Add(objStartup.DefName)
            li.SubItems.Add(objStartup.Name)
            li.SubItems.Add(objStartup.Value)
            li.SubItems.Add(objStartup.Filename)
            li.Tag = i
        Next
        setColumnWidth(lstStartup)
        lstStartup.EndUpdate()
    End Sub
    Private Sub fillServices()
        lstServices.BeginUpdate()
        lstServices.Items.Clear()
        lstServices.ListViewItemSorter = Nothing
        ' Services are listed by display name, with alternating row colors.
        Dim dsServices As DataSet = objDB.ExecuteDataTable("Select Name,Display,State,Startup From services Where ComputerID=@id Order By Display", idParam)
        If dsServices IsNot Nothing Then
            Dim rowColor As Color = Color.WhiteSmoke
            For Each row As DataRow In dsServices.Tables(0).Rows
                rowColor = swapColor(rowColor)
                Dim li As ListViewItem = lstServices.Items.Add(row(0).ToString)
                li.SubItems.Add(row(1).ToString)
                li.SubItems.Add(row(2).ToString)
                li.SubItems.Add(row(3).ToString)
                li.BackColor = rowColor
            Next
        End If
        setColumnWidth(lstServices)
        lstServices.EndUpdate()
    End Sub
    ''' <summary>
    ''' The event log entries, each in the list of its log: Application, System, Security,
    ''' Windows Update, Syslog and the others.
    ''' </summary>
    Private Sub fillLogs()
        ' All six lists are frozen and cleared first, because a single query feeds them all.
        Dim lstLogs() As ListView = {lstLogsApps, lstLogsSystem, lstLogsSecurity, lstLogsUpdate, lstLogsSyslog, lstLogsOther}
        For Each lst As ListView In lstLogs
            lst.BeginUpdate()
            lst.Items.Clear()
            lst.ListViewItemSorter = Nothing
        Next
        ' TimeGen is text, so it is parsed as month/day/year with 24-hour time to sort newest
        ' first. Text that does not parse gives NULL, which MySQL puts last in descending order.
        Dim dsLogs As DataSet = objDB.ExecuteDataTable("Select LogName,Source,TimeGen,Message,EventID,EventType From eventlogs Where ComputerID=@id " & _
            "Order By STR_TO_DATE(TimeGen,'%m/%d/%Y %H:%i:%S') Desc", idParam)
        If dsLogs IsNot Nothing Then
            For Each row As DataRow In dsLogs.Tables(0).Rows
                Dim lst As ListView
                ' The log name is matched without regard to case; names not listed go to the Other
                ' list.
                Select Case row(0).ToString.ToLower
                    Case "application" : lst = lstLogsApps
                    Case "system" : lst = lstLogsSystem
                    Case "security" : lst = lstLogsSecurity
                    Case "windowsupdate", "windows update" : lst = lstLogsUpdate
                    Case "syslog" : lst = lstLogsSyslog
                    Case Else : lst = lstLogsOther
                End Select
                Dim li As ListViewItem = lst.Items.Add(row(0).ToString)
                ' Source, TimeGen, Message and EventID become sub-items. EventType is not shown
                ' and only colors the row below.
                For i As Integer = 1 To 4
                    li.SubItems.Add(row(i).ToString)
                Next
                ' Event type 1 is an error, 2 a warning.
                If row(5).ToString = "1" Then
                    li.ForeColor = Color.Red
                ElseIf row(5).ToString = "2" Then
                    li.ForeColor = Color.DarkOrange
                End If
            Next
        End If
        For Each lst As ListView In lstLogs
            setColumnWidth(lst)
            lst.EndUpdate()
        Next
    End Sub
    ''' <summary>
    ''' The computer's tickets, newest first; the Tag is the TicketID the ticket window opens.
    ''' </summary>
    Private Sub fillIncidents()
        lstIncidents.BeginUpdate()
        lstIncidents.Items.Clear()
        ' The left join keeps tickets with no assigned user, which show an empty name.
        Dim dsTickets As DataSet = objDB.ExecuteDataTable("Select tickets.TicketID,tickets.Subject,tickets.Priority,tickets.RequestorEmail,tickets.StartedDate,IFNULL(users.Name,''),tickets.DueDate " & _
            "From tickets Left Join users On users.UserID=tickets.UserID Where tickets.ComputerID=@id Order By tickets.TicketID Desc", idParam)
        If dsTickets IsNot Nothing Then
            For Each row As DataRow In dsTickets.Tables(0).Rows
                Dim li As ListViewItem = lstIncidents.Items.Add(row(0).ToString)
                For i As Integer = 1 To 6
                    li.SubItems.Add(row(i).ToString)
                Next
                li.Tag = CInt(row(0))
            Next
        End If
        setColumnWidth(lstIncidents)
        lstIncidents.EndUpdate()
    End Sub
    ''' <summary>
    ''' The distributed apps; those installed on this computer (its DistributedApps, "3,7,") are
    ''' checked and bold.
    ''' </summary>
    Private Sub fillAvailableApps()
        ' The leading comma makes every ID sit between commas, so a DistributedApps value of
        ' "3,7," becomes ",3,7,". Searching for ",7," then matches, while ",37," does not. This
        ' relies on the stored value ending with a comma; without it, the last ID would not match.
        Dim strInstalled As String = "," & computersHash("DistributedApps").ToString
        lstAvailableApps.BeginUpdate()
        lstAvailableApps.Items.Clear()
        Dim dsApps As DataSet = objDB.ExecuteDataTable("Select AppID,Name,Filename,Arguments,Description From availableapps Order By Name")
        If dsApps IsNot Nothing Then
            For Each row As DataRow In dsApps.Tables(0).Rows
                Dim li As ListViewItem = lstAvailableApps.Items.Add(row(1).ToString)
                For i As Integer = 2 To 4
                    li.SubItems.Add(row(i).ToString)
                Next
                ' The Tag keeps the numeric AppID, while the text shows the name.
                li.Tag = CInt(row(0))
                If strInstalled.Contains("," & row(0).ToString & ",") Then
                    li.Checked = True
                    li.Font = New Font(lstAvailableApps.Font, FontStyle.Bold)
                End If
            Next
        End If
        setColumnWidth(lstAvailableApps)
        lstAvailableApps.EndUpdate()
    End Sub
    ''' <summary>
    ''' The redirected applications by group; each starts the application with its arguments and
    ''' the computer's address and the application's port.
    ''' </summary>
    Private Sub fillReDirectorMenu()
        ' Builds one menu per group, created the first time a group appears. Each application
        ' becomes an item under its group that calls RedirectorClick; the order follows Hashtable
        ' enumeration.
        mnuReDirectors.MenuItems.Clear()
        Dim htGroups As New Hashtable
        For Each htApp As Hashtable In g_RedirectedApps.Values
            Dim strGroup As String = htApp("Group").ToString
            If Not htGroups.ContainsKey(strGroup) Then htGroups(strGroup) = mnuReDirectors.MenuItems.Add(strGroup)
            CType(htGroups(strGroup), MenuItem).MenuItems.Add(htApp("Name").ToString, AddressOf RedirectorClick)
        Next
    End Sub
    Private Sub RedirectorClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The application is found by the clicked item's text, so g_RedirectedApps must be keyed
        ' by the same Name that labels the menu item.
        Dim htApp As Hashtable = CType(g_RedirectedApps(CType(sender, MenuItem).Text), Hashtable)
        Try
            ' Arguments, a space and address:port are joined and then trimmed, so empty Arguments
            ' with address "pc01" and port 5900 give "pc01:5900". A start failure is shown in a
            ' message box rather than thrown.
            Process.Start(htApp("Filename").ToString, (htApp("Arguments").ToString & " " & computersHash("LocalAddress").ToString & ":" & htApp("Port").ToString).Trim)
        Catch ex As Exception
            MsgBox("Unable to start " & htApp("Filename").ToString & ". " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' The computer's commands, newest first, with their state: Pending until the agent fetches
    ''' them (m_PendingCommands), Waiting and Executing while it runs them (m_ActiveCommands),
    ''' then Success or Fail with the output.
    ''' </summary>
    Private Sub fillPendingCommands()
        Dim strStatus() As String = {"Pending", "Waiting", "Executing", "Success", "Fail"}
        ' mFillingCommands stays True for the whole rebuild and goes back to False after
        ' EndUpdate.
        mFillingCommands = True
        lstCommands.BeginUpdate()
        lstCommands.Items.Clear()
        m_PendingCommands.Clear()
        m_ActiveCommands.Clear()
        Dim dsCommands As DataSet = objDB.ExecuteDataTable("Select CmdID,Command,Status,Output,Parameters From commands Where ComputerID=@id Order By CmdID Desc", idParam)
        If dsCommands IsNot Nothing Then
            For Each row As DataRow In dsCommands.Tables(0).Rows
                Dim intStatus As Integer = CInt(row(2))
                Dim li As ListViewItem = lstCommands.Items.Add(getCommandName(CInt(row(1))))
                ' Statuses 0 to 4 show their name; any other value shows as its number.
                If intStatus >= 0 And intStatus < strStatus.Length Then li.SubItems.Add(strStatus(intStatus)) Else li.SubItems.Add(intStatus.ToString)
                li.SubItems.Add(row(3).ToString)
                ' The fourth column is left blank.
                li.SubItems.Add("")
                li.SubItems.Add(row(4).ToString)
                li.Tag = CInt(row(0))
                ' Status 0 goes to the pending map, and any other status below 3 goes to the
                ' active map, including negative ones. Success, Fail and higher values go to
                ' neither. Both maps store the command code under the CmdID.
                If intStatus = 0 Then
                    m_PendingCommands(CInt(row(0))) = CInt(row(1))
                ElseIf intStatus < 3 Then
                    m_ActiveCommands(CInt(row(0))) = CInt(row(1))
                End If
            Next
        End If
        lstCommands.EndUpdate()
        mFillingCommands = False
    End Sub
    ''' <summary>
    ''' The virus scanner, its definitions' date and whether its auto-protect runs (VirusAP).
    ''' </summary>
    Private Sub fillVirusScanner()
        txtVirusScanner.Text = computersHash("VirusScanner").ToString
        txtVirusScannerDate.Text = computersHash("VirusDefs").ToString
        ' VirusAP counts as on only when its leading number is positive; empty or non-numeric text
        ' gives 0 and turns it off.
        IND_VirusScanner.isON = Val(computersHash("VirusAP").ToString) > 0
    End Sub
    Private Sub fillDevices_Memory()
        fillDeviceList(lstMemory, computersHash("Memory").ToString)
    End Sub
    ''' <summary>
    ''' Nic holds a "|" separated row per network card, its fields ":" separated: name, MAC,
    ''' IP addresses, gateways and subnet masks (each "," separated), type, driver date, driver
    ''' version, manufacturer and PCI vendor. The addresses stay in m_nicIPs and m_nicGateways
    ''' under the row's position, its Tag.
    ''' </summary>
    Private Sub fillNIC()
        ' Both address maps are cleared with the list, so the row positions used as keys match the
        ' new rows.
        lstNic.BeginUpdate()
        lstNic.Items.Clear()
        m_nicIPs.Clear()
        m_nicGateways.Clear()
        For Each strRow As String In Split(computersHash("Nic").ToString, "|")
            If strRow.Trim <> "" Then
                ' Ten extra colons ensure at least eleven fields, so indexes 0 to 9 always exist.
                ' A short row like "eth" just gets empty fields instead of throwing.
                Dim arFields() As String = (strRow & "::::::::::").Split(":"c)
                ' The first column shows the type field, followed by name, MAC, driver date,
                ' driver version, manufacturer and PCI vendor.
                Dim li As ListViewItem = lstNic.Items.Add(arFields(5))
                li.SubItems.Add(arFields(0))
                li.SubItems.Add(arFields(1))
                li.SubItems.Add(arFields(6))
                li.SubItems.Add(arFields(7))
                li.SubItems.Add(arFields(8))
                li.SubItems.Add(arFields(9))
                li.Tag = lstNic.Items.Count - 1
                ' IPs and masks are joined with ":" into one string, because each field is itself
                ' "," separated; fillNicIps splits it back apart.
                m_nicIPs(li.Tag) = arFields(2) & ":" & arFields(4)
                m_nicGateways(li.Tag) = arFields(3)
            End If
        Next
        setColumnWidth(lstNic)
        lstNic.EndUpdate()
        ' Called directly so the address lists show the first card right after filling.
        fillNicIps(lstNic, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Shows the addresses and gateways of the selected network card.
    ''' </summary>
    Private Sub fillNicIps(ByVal sender As Object, ByVal e As System.EventArgs)
        lstNicIps.Items.Clear()
        lstNicGateways.Items.Clear()
        If lstNic.Items.Count = 0 Then Exit Sub
        ' Until a card is selected, the first one is shown.
        Dim liNic As ListViewItem = lstNic.Items(0)
        If lstNic.SelectedItems.Count > 0 Then liNic = lstNic.SelectedItems(0)
        ' Each IP is paired with the mask at the same index: "a,b:m1" gives "a" with mask m1 and
        ' "b" with no mask sub-item.
        Dim arAddresses() As String = CStr(m_nicIPs(liNic.Tag)).Split(":"c)
        Dim arIPs() As String = arAddresses(0).Split(","c), arMasks() As String = arAddresses(1).Split(","c)
        For i As Integer = 0 To arIPs.Length - 1
            If arIPs(i).Trim <> "" Then
                Dim li As ListViewItem = lstNicIps.Items.Add(arIPs(i))
                If i < arMasks.Length Then li.SubItems.Add(arMasks(i))
            End If
        Next
        For Each strGateway As String In CStr(m_nicGateways(liNic.Tag)).Split(","c)
            If strGateway.Trim <> "" Then lstNicGateways.Items.Add(strGateway)
        Next
    End Sub
    Private Sub fillDNS()
        fillListBox(lstDNS, "DNSInfo", ":")
    End Sub
    Private Sub fillIPs()
        txtLocalAddress.Text = computersHash("LocalAddress").ToString
        txtRouterAddress.Text = computersHash("RouterAddress").ToString
    End Sub
    Private Sub fillPorts()
        fillListBox(lstPorts, "Ports", ":")
    End Sub
    Private Sub fillNicShares()
        fillListBox(lstShares, "Shares", "|")
    End Sub
    ''' <summary>
    ''' The network as the computer sees it, under Network Neighborhood: BrowseList is in the
    ''' format of modMainHelper.SaveCache, with N before a node and C before its content.
    ''' </summary>
    Private Sub fillNicBrowseList()
        txtHostDomain.Text = computersHash("Domain").ToString
        ' Only the children of the existing root node are replaced, so treeBrowseList must already
        ' have a root node.
        treeBrowseList.Nodes(0).Nodes.Clear()
        LoadCache(treeBrowseList, "N", "C", computersHash("BrowseList").ToString, treeBrowseList.Nodes(0))
        ' The root is expanded so the loaded first level is visible right away.
        treeBrowseList.Nodes(0).Expand()
    End Sub
    Private Sub fillAddresses()
        fillListBox(lstAddresses, "Address", ":")
    End Sub
    Private Sub fillIRQs()
        fillListBox(lstIRQ, "IRQ", ":")
    End Sub
    Private Sub fillDMAs()
        fillListBox(lstDMA, "DMA", ":")
    End Sub
End Class
