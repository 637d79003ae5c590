Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class frmOutput
    Inherits System.Windows.Forms.Form

    Private Sub fillSoftware()
        With lstSoftware
            .BeginUpdate()
            .Items.Clear()
            ' Clearing the sorter keeps rows in query order, so the summary row stays last.
            .ListViewItemSorter = Nothing
            .Tag = m_intComputerID
        End With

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
                    ' Size is in MB, so 1234 shows "1,234 M". The running total is a Long, though
                    ' each value still goes through CInt.
                    li.SubItems.Add(CInt(row("Size")).ToString("#,#") & " M")
                    li.BackColor = rowColor
                    li = Nothing
                    totalSoftware = totalSoftware + CInt(row("Size"))
                Next
            End If
        End If


        ' The summary row reuses the columns: the last-update date sits under Location and the
        ' total under Size.
        li = lstSoftware.Items.Add("LastUpdate")
        li.SubItems.Add(objDB.GetSQL("Select Last_date from Software where computerid=" & m_intComputerID, "-9999"))
        li.SubItems.Add("Total Size")
        li.SubItems.Add(totalSoftware.ToString("#,#") & " M")
        li = Nothing

        setColumnWidth(lstSoftware)
        lstSoftware.EndUpdate()
    End Sub
    Private Sub fillDrives()
        With lstDrives
            .BeginUpdate()
            .Items.Clear()
            .ListViewItemSorter = Nothing
            .Tag = m_intComputerID
        End With

        ' Cleared before refilling so SMART status from a previously shown computer does not
        ' linger.
        m_DriveSmartStatus.Clear()

        Dim rowColor As Color = Color.WhiteSmoke
        ' Network drives are merged in with fixed values: size and free are 0, the file system is
        ' NetFS, they are never missing and their SmartStatus is empty. The order by applies to
        ' the combined result, and UNION drops exact duplicate rows.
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

                    li.UseItemStyleForSubItems = True

                    'image based on smart status
                    If row.Item("SmartStatus").ToString.StartsWith("CD") Then
                        li.ImageIndex = 14
                    ElseIf row.Item("SmartStatus").ToString.StartsWith("USB") Then
                        li.ImageIndex = 13
                    ElseIf row.Item("SmartStatus").ToString.StartsWith("UNK") Then
                        li.ImageIndex = 25
                    Else
                        li.ImageIndex = 12
                    End If

                    li.SubItems.Add(row("Letter").ToString & ":")
                    li.SubItems.Add(row("Size").ToString & " M")
                    li.SubItems.Add(row("Free").ToString & " M")
                    li.SubItems.Add(row("FileSystem").ToString)
                    li.SubItems.Add(row("Model").ToString) 'model

                    ' Keyed by integer DriveID, and the first row for an ID wins. The check stops
                    ' Hashtable.Add from throwing on a duplicate key.
                    If Not m_DriveSmartStatus.Contains(CInt(row.Item("DriveID"))) Then
                        m_DriveSmartStatus.Add(CInt(row.Item("DriveID")), row.Item("SmartStatus").ToString)
                    End If

                    ' A missing drive overrides both the alternating color and the image chosen
                    ' from SmartStatus.
                    If CInt(row("Missing")) = 1 Then
                        li.BackColor = Color.FromArgb(CInt(g_configColors("MissingDrive")))
                        li.ImageIndex = 26
                    Else
                        li.BackColor = rowColor
                    End If


                    ' The system drive is the row whose letter equals the first character of
                    ' WinDir, so "C:\Windows" gives "C". If several rows share that letter, such
                    ' as a network drive, the last one in Letter order sets the chart and labels.
                    If row("Letter").ToString = Strings.Left(computersHash("WinDir").ToString, 1) Then
                        pieDrive.Values(0) = CInt(row("Size"))
                        pieDrive.Values(1) = CInt(row("Size")) - CInt(row("Free"))
                        lblSystemDrive.Text = "System Drive [ " & row("Letter").ToString & " ]"
                        lblModel.Text = row("Model").ToString
                        lblFileSystem.Text = row("FileSystem").ToString
                        ' Sizes are in MB, so /1024 gives GB: 51200 MB shows "50 GB". The "#,#"
                        ' format drops the two rounded decimals and renders zero as an empty
                        ' string.
                        lblFreeGB.Text = (Math.Round(CDbl(row("Free")) / 1024, 2)).ToString("#,#") & " GB"
                        lblUsedGB.Text = (Math.Round(((CDbl(row("Size")) - CDbl(row("Free"))) / 1024), 2)).ToString("#,#") & " GB"
                        lblCapacityGB.Text = (Math.Round((CDbl(row("Size")) / 1024), 2)).ToString("#,#") & " GB"
                        pieDrive.Colors(1) = Color.FromArgb(CInt(g_configColors("DriveUsed")))
                        pieDrive.Colors(0) = Color.FromArgb(CInt(g_configColors("DriveFree")))

                        keyUsedSpace.FillColor = pieDrive.Colors(1)
                        keyFreeSpace.FillColor = pieDrive.Colors(0)
                    End If
                    li = Nothing

                Next
            End If
        End If


        ' The summary row goes last, with the last-update date in the Model column.
        Dim liMain As ListViewItem = lstDrives.Items.Add("")
        liMain.SubItems.Add("")
        liMain.SubItems.Add("")
        liMain.SubItems.Add("")
        liMain.SubItems.Add("")
        liMain.SubItems.Add("LastUpdate: " & objDB.GetSQL("Select Last_date from Drives where computerid=" & m_intComputerID, "-9999"))
        liMain = Nothing

        setColumnWidth(lstDrives)

        ' The summary row added above makes Count at least 1. With no drive rows, that blank
        ' summary row is the one selected.
        If lstDrives.Items.Count > 0 Then
            lstDrives.Items(0).Selected = True
        End If
        lstDrives.EndUpdate()
    End Sub
    ''' <summary>
    ''' Shows the defrag map, the tooltip report and the SMART attribute list for one drive.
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
        If drvDefrag IsNot Nothing AndAlso drvDefrag.Count > 0 Then
            ' FileFrag and FreeFrag are percentages scaled to fractions, so 12 becomes 0.12.
            SetDefragImage(pbDefragDisplay, CInt(drvDefrag("Volumesize")), CInt(drvDefrag("UsedSpace")), CInt(drvDefrag("PageFileSize")), CInt(drvDefrag("MFTSize")), CInt(drvDefrag("PageFileFrag")), CInt(drvDefrag("MFTFrag")), CDbl(drvDefrag("FileFrag")) * 0.01, CDbl(drvDefrag("FreeFrag")) * 0.01)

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
            ' Clearing the image keeps the previous drive's map from showing next to this drive's
            ' message.
            retVal = "Defragmentation data is unavailable." & vbCrLf & "Windows XP,2003 is required to recieve defrag data."
            pbDefragDisplay.Image = Nothing
        End If

        ' The full report, or the unavailable message, is shown only as this picture's tooltip.
        ttMain.SetToolTip(pbDefragDisplay, retVal)

        'DEFRAG End ***************************************************************************

        With lstSmart
            .BeginUpdate()
            .Items.Clear()
            .ListViewItemSorter = Nothing
            .Tag = m_intComputerID
        End With

        ' Attributes with the highest thresholds are listed first.
        cmd = "Select sn.Name,s.Value,s.Worst,s.Threshold,sn.Description from SmartAttributes s, smartattributenames sn " & _
                "where s.attributeID=sn.attributeID and DriveID='" & Replace(Replace(driveID, "\", "\\"), "'", "''") & "' order by s.threshold DESC"
        Dim ds As DataSet = objDB.ExecuteDataTable(cmd)

        If ds IsNot Nothing Then
            If ds.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In ds.Tables(0).Rows
                    Dim li As ListViewItem = lstSmart.Items.Add(FormatString(row(0).ToString, FormatStringType.ToLowerUpperFirst))
                    Dim fore As Color
                    ' An attribute is red only when its worst value has fallen below a nonzero
                    ' threshold: worst 30 with threshold 36 is red. A threshold of 0 never flags.
                    If CInt(row(2)) < CInt(row(3)) And CInt(row(3)) > 0 Then
                        fore = Color.Red
                    Else
                        fore = Color.Black
                    End If
                    li.ForeColor = fore
                    ' Without this the subitems take the item's style and their own ForeColor
                    ' settings are ignored.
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
    Private Sub fillDevices()
        ' Each section has its own empty Catch, so one failure skips only that list. A key missing
        ' from computersHash returns Nothing, and the ToString call then throws
        ' NullReferenceException, which is swallowed here.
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
    Private Sub fillNetwork()
        Try : fillNIC() : Catch : End Try
        Try : fillDNS() : Catch : End Try
        Try : fillIPs() : Catch : End Try
        Try : fillPorts() : Catch : End Try
        Try : fillNicShares() : Catch : End Try
        Try : fillNicBrowseList() : Catch : End Try
    End Sub
    Private Sub fillHardware()

        Try : fillBios() : Catch : End Try
        Try : fillAddresses() : Catch : End Try
        Try : fillIRQs() : Catch : End Try
        Try : fillDMAs() : Catch : End Try

    End Sub
    Private Sub fillDevices_COMPorts()
        Dim arRows() As String
        Dim row As String

        lstCOMPorts.Items.Clear()
        ' Parallel and Serial are colon-separated lists; empty entries are skipped. Both go into
        ' one list with different images.
        arRows = SplitString(computersHash("Parallel").ToString, ":")
        If arRows IsNot Nothing Then
            For Each row In arRows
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

        ' Cleared so adapter details are rebuilt only from the current computer's Video string.
        m_videoDetails.Clear()
        arRows = SplitString(computersHash("Video").ToString, "|")
        If arRows IsNot Nothing Then

            For Each row In arRows
                If row <> "" Then
                    arCols = SplitString(row, ":")
                    If arCols IsNot Nothing Then
                        ' Only rows with exactly five colon-separated fields are shown; others are
                        ' skipped silently.
                        If arCols.Length = 5 Then
                            Dim li As ListViewItem = lstVideo.Items.Add(arCols(0).ToString)
                            li.ImageIndex = 21
                            Try
                                ' Hashtable.Add throws on a duplicate adapter name, so the first
                                ' value is kept. The duplicate still gets its own list item.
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
        lstVideo.EndUpdate()
    End Sub
    Private Sub fillDevices_VideoDetails()
        If lstVideo.SelectedItems.Count = 0 Then Return

        ' Items added by fillDevices_Video always have their name as a key in m_videoDetails,
        ' because both come from the same row.
        Dim devDetails As String = lstVideo.SelectedItems.Item(0).Text & m_videoDetails.Item(lstVideo.SelectedItems.Item(0).Text).ToString
        fillDeviceList(lstVideoDetails, devDetails, 0)
    End Sub
    Private Sub fillDevices_CPU()
        Dim arRows(), arCols() As String
        Dim row As String

        With lstProcessors
            .BeginUpdate()
            .Items.Clear()
            .ListViewItemSorter = Nothing
            .Tag = m_intComputerID
        End With

        arRows = SplitString(computersHash("Processors").ToString, "|")
        If arRows IsNot Nothing Then

            Dim rowColor As Color
            For Each row In arRows
                ' In Visual Basic a Nothing string compares equal to "", so this test only skips
                ' empty rows.
                If (row <> "" OrElse row <> Nothing) Then
                    Try

                        ' Field 0 is the name, 1 the architecture code, 2 the speed in MHz and 4
                        ' the type code. Fields 3, 5, 6 and 7 are shown as they stand.
                        arCols = SplitString(row, ":")
                        rowColor = Color.WhiteSmoke
                        ' The item is added before its subitems. A row with fewer than eight
                        ' fields therefore leaves a partial item in the list when the index
                        ' exception is caught below.
                        Dim li As ListViewItem = lstProcessors.Items.Add(arCols(0))
                        li.ImageIndex = 8
                        li.SubItems.Add(getProcessorArch(CInt(arCols(1))).ToString)
                        li.SubItems.Add(arCols(2))
                        li.SubItems.Add(arCols(3))
                        li.SubItems.Add(getProcessorType(CInt(arCols(4))).ToString)
                        li.SubItems.Add(arCols(5))
                        li.SubItems.Add(arCols(6))
                        li.SubItems.Add(arCols(7))
                        li.BackColor = swapColor(rowColor)
                        li = Nothing

                        ' The meter is rewritten for each processor row, so the caption shows the
                        ' speed from the last row that parsed. CPUUsage is one value for the whole
                        ' computer.
                        barMeter.Total = 100
                        barMeter.Value = CInt(computersHash("CPUUsage"))

                        barMeter.Caption = "CPU Usage " & CInt(barMeter.Value) & "%" & "/" & arCols(2) & "mhz"

                        barMeter.FillColor = Color.FromArgb(CType(g_configColors("CPUBar"), Integer))
                        barMeter.HatchColor = Color.Black

                    Catch ex As Exception
                        ' A bad processor row is logged and skipped, and the loop goes on.
                        g_Logger.LogEvent(ex.TargetSite.Name() & " " & ex.Message, Nothing)
                    End Try
                End If
            Next
        End If
        setColumnWidth(lstProcessors)
        lstProcessors.EndUpdate()
    End Sub
End Class
