' Gathers recent entries from every Windows event log, the Windows Update log file and a local
' syslog text file, and sends each source as its own batch of name/value pairs through SendInfo(3,
' ...), handing each reply to ProcessIncomingCommands. Each row's keys are a prefix, the fixed
' logindex 1, "a" and the row number RCount: et source, es status (1 error, 2 information, 3
' warning), eg timestamp, em shortened message and ei identifier. Every batch also carries EL1,
' the source name, and SCMD=6. A new collection replaces the old one after each send, and RCount
' restarts at zero for each source.
Imports System.Collections.Specialized
Imports System.Text.RegularExpressions

Module EventLogs
    ''' <summary>
    ''' Returns the processed reply to the syslog batch when that step completes. Returns True when
    ''' the OS check fails or the syslog step throws. Returns False only when an exception escapes
    ''' every inner handler, such as one from GetEventLogs or the settings lookup.
    ''' </summary>
    Public Function SendEventLogs() As Boolean
        Dim AgentEntry As EventLogEntry
        Dim logEvents As EventLog
        Try

            ' Windows NT - Windows: 2000, XP, XP64, 2003, 2008, CE3.0, 2008-64, 2008-R2, Windows7, 7-64
            If CompatOS(Compatiblity.WinNT) Then
                Dim EntryLogs As New NameValueCollection
                Dim logindex As Integer = 1
                Dim RCount As Long = 0
                ' Event log entries count only if their DateDiff age in hours is below maxAge: 48
                ' by default, widened to 96 when the EventFilter setting is False.
                Dim maxAge As Integer = 48
                If Not CBool(Settings.GlobalSettings.Item(Settings.GSettings.EventFilter)) Then
                    maxAge = 96
                End If

                Dim AvailableLogs() As EventLog = System.Diagnostics.EventLog.GetEventLogs()
                For Each logRootEvents As EventLog In AvailableLogs
                    logEvents = logRootEvents
                    Dim logname As String = ""
                    RCount = 0
                    Try
                        ' Loop Through Log Entries
                        For EntryIndex As Integer = logEvents.Entries.Count - 1 To 0 Step -1
                            AgentEntry = logEvents.Entries(EntryIndex)
                            Try
                                Dim tmpevent As EventLogEntry = AgentEntry
                                ' Entries at or beyond the age limit add no keys and leave RCount
                                ' unchanged, so the row numbers stay contiguous.
                                If DateDiff(DateInterval.Hour, tmpevent.TimeGenerated, Now) < maxAge Then
                                    ' Grab Entry Location
                                    Try
                                        EntryLogs.Add("et" & logindex & "a" & RCount, FormatString(tmpevent.Source.ToString))
                                    Catch
                                        EntryLogs.Add("et" & logindex & "a" & RCount, "")
                                    End Try
                                    Dim msgSize As Integer = 60
                                    ' Grab Entry Status
                                    Try
                                        ' Error entries keep up to 159 message characters instead
                                        ' of 59. Entry types other than Error, Information and
                                        ' Warning match no Case and get no es key. An exception
                                        ' while reading the type stores "4".
                                        Select Case tmpevent.EntryType.ToString
                                            Case "Error"
                                                msgSize = 160
                                                EntryLogs.Add("es" & logindex & "a" & RCount, FormatString("1"))
                                            Case "Information"
                                                EntryLogs.Add("es" & logindex & "a" & RCount, FormatString("2"))
                                            Case "Warning"
                                                EntryLogs.Add("es" & logindex & "a" & RCount, FormatString("3"))
                                        End Select
                                    Catch
                                        EntryLogs.Add("es" & logindex & "a" & RCount, "4")
                                    End Try
                                    ' Grab Entry Date
                                    Try
                                        EntryLogs.Add("eg" & logindex & "a" & RCount, FormatString(tmpevent.TimeGenerated.ToString("MM/dd/yyyy HH:mm:ss")))
                                    Catch
                                        EntryLogs.Add("eg" & logindex & "a" & RCount, "")
                                    End Try
                                    ' Limit Event Message to 60 chars.. we can truncate on server
                                    Dim ErrString As String
                                    Try
                                        ErrString = tmpevent.Message
                                        ' Messages longer than msgSize are cut to msgSize - 1
                                        ' characters, so a 200-character Error message sends its
                                        ' first 159 characters, while a 60-character Information
                                        ' message is sent whole.
                                        If ErrString.Length > msgSize Then
                                            EntryLogs.Add("em" & logindex & "a" & RCount, FormatString(ErrString.Substring(0, msgSize - 1)))
                                        Else
                                            EntryLogs.Add("em" & logindex & "a" & RCount, FormatString(ErrString))
                                        End If
                                    Catch
                                        EntryLogs.Add("em" & logindex & "a" & RCount, "Error Reading Message")
                                    End Try
                                    ' Grab Entry ID
                                    Try
                                        ' Masking with 65535 keeps the low 16 bits of EventID, so
                                        ' 1073748860 is sent as 7036.
                                        EntryLogs.Add("ei" & logindex & "a" & RCount, FormatString((tmpevent.EventID And 65535).ToString))
                                    Catch
                                        EntryLogs.Add("ei" & logindex & "a" & RCount, "0")
                                    End Try
                                    RCount += 1
                                    ' Sleep(2) after each kept row and Sleep(0) after every entry
                                    ' give up the rest of the time slice to other threads during
                                    ' long scans.
                                    Threading.Thread.Sleep(2)
                                End If
                                tmpevent = Nothing
                                Threading.Thread.Sleep(0)
                            Catch
                            End Try
                            ' Checked after every entry, so a log sends at most 301 rows (RCount 0
                            ' to 300). A failure on one entry is swallowed and the scan moves on.
                            If RCount > 300 Then Exit For
                        Next
                    Catch
                    End Try
                    ' Event Log Name
                    EntryLogs.Add("EL" & logindex, logEvents.LogDisplayName)
                    EntryLogs.Add("SCMD", "6")
                    ' Each event log is sent as soon as its scan ends, even if the scan threw
                    ' partway, named by its display name.
                    ProcessIncomingCommands(SendInfo(3, EntryLogs, ""))
                    logEvents.Close()
                    EntryLogs = Nothing
                    EntryLogs = New NameValueCollection
                Next
                AgentEntry?.Dispose()
                AgentEntry = Nothing
                AvailableLogs = Nothing
                logEvents?.Close()
                logEvents?.Dispose()
                logEvents = Nothing
                ' Both text-file sources below use a 24-hour window whatever the EventFilter
                ' setting is.
                maxAge = 24
                ' Readup Updates
                Try
                    RCount = 0
                    If System.IO.File.Exists(System.Environment.ExpandEnvironmentVariables("%WINDIR%\WindowsUpdate.log")) Then
                        ' FileShare.ReadWrite allows opening the file while another process still
                        ' has it open for writing. The whole file is read into memory before
                        ' matching.
                        Dim sr As New System.IO.StreamReader(New System.IO.FileStream(System.Environment.ExpandEnvironmentVariables("%WINDIR%\WindowsUpdate.log"), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
                        Dim usfile As String = sr.ReadToEnd()
                        sr.Close()
                        ' A line matches when it starts with year-month-day and
                        ' hour:minute:second, followed by three whitespace-free fields and the
                        ' rest of the line. Group 7 becomes ei, group 9 becomes et and group 10
                        ' the message.
                        Dim usMatches As MatchCollection = Regex.Matches(usfile, "(\d+)-(\d+)-(\d+)\s+(\d+):(\d+):(\d+)\s+(\S+)\s+(\S+)\s+(\S+)\s+(.+)\r?\n")
                        usfile = Nothing
                        For Each uspmch As Match In usMatches
                            ' This loop has no per-match Try, so an out-of-range date field throws
                            ' to the outer Catch, and then the Windows Update batch is not sent.
                            Dim usdatetime As Date = New Date(CInt(uspmch.Groups(1).ToString), CInt(uspmch.Groups(2).ToString), CInt(uspmch.Groups(3).ToString), CInt(uspmch.Groups(4).ToString), CInt(uspmch.Groups(5).ToString), CInt(uspmch.Groups(6).ToString))
                            If DateDiff(DateInterval.Hour, usdatetime, Now) < maxAge Then
                                EntryLogs.Add("et" & logindex & "a" & RCount, FormatString(uspmch.Groups(9).ToString))
                                ' Every Windows Update row is sent as status 2, information.
                                EntryLogs.Add("es" & logindex & "a" & RCount, FormatString("2"))
                                EntryLogs.Add("eg" & logindex & "a" & RCount, FormatString(usdatetime.ToString("MM/dd/yyyy HH:mm:ss")))
                                ' Limit Event Message to 60 chars.. we can truncate on server
                                Dim usErrString As String
                                Try
                                    usErrString = uspmch.Groups(10).ToString
                                    If usErrString.Length > 60 Then
                                        EntryLogs.Add("em" & logindex & "a" & RCount, FormatString(usErrString.Substring(0, 59)))
                                    Else
                                        EntryLogs.Add("em" & logindex & "a" & RCount, FormatString(usErrString))
                                    End If
                                Catch
                                    EntryLogs.Add("em" & logindex & "a" & RCount, "Error Reading Message")
                                End Try
                                EntryLogs.Add("ei" & logindex & "a" & RCount, FormatString(uspmch.Groups(7).ToString))
                                RCount += 1
                            End If
                            ' This source stops after 201 rows, when RCount passes 200.
                            If RCount > 200 Then Exit For
                            Threading.Thread.Sleep(0)
                        Next
                        usMatches = Nothing
                    End If
                    ' Event Log Name
                    EntryLogs.Add("EL" & logindex, "Windows Update")
                    ' This send happens even when WindowsUpdate.log is absent, and that batch then
                    ' carries only EL1 and SCMD.
                    EntryLogs.Add("SCMD", "6")
                    ProcessIncomingCommands(SendInfo(3, EntryLogs, ""))
                    EntryLogs = Nothing
                    EntryLogs = New NameValueCollection
                Catch
                End Try
                ' Readup syslog
                Try
                    RCount = 0
                    If System.IO.File.Exists(System.Environment.ExpandEnvironmentVariables("%WINDIR%\qualavex\Syslog.txt")) Then
                        Dim sr As New System.IO.StreamReader(New System.IO.FileStream(System.Environment.ExpandEnvironmentVariables("%WINDIR%\qualavex\Syslog.txt"), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
                        Dim usfile As String = sr.ReadToEnd()
                        sr.Close()
                        ' Greedy matching puts everything before a line's last ",field,<digits>"
                        ' into group 1 as the date. Group 2 becomes et, group 3 is the syslog
                        ' priority and group 4 the message.
                        Dim usMatches As MatchCollection = Regex.Matches(usfile, "(.+)\,(\S+)\,\<(\d+)\>(.+)\r?\n")
                        usfile = Nothing
                        For Each uspmch As Match In usMatches
                            Try
                                ' Date.Parse uses the current culture. Unlike in the Windows
                                ' Update loop, a line that fails to parse or convert is skipped by
                                ' the per-match Catch.
                                Dim usdatetime As Date = Date.Parse(uspmch.Groups(1).ToString)
                                If DateDiff(DateInterval.Hour, usdatetime, Now) < maxAge Then
                                    ' The priority splits into facility and severity the syslog
                                    ' way: <134> gives facility 16 and severity 6.
                                    Dim xFacility As Integer = CInt(uspmch.Groups(3).ToString) \ 8
                                    Dim xSeverity As Integer = CInt(uspmch.Groups(3).ToString) Mod 8
                                    EntryLogs.Add("et" & logindex & "a" & RCount, FormatString(uspmch.Groups(2).ToString))
                                    ' Severities 0 to 3 become status 1, 4 becomes status 3, and 5
                                    ' to 7 become status 2, so <134> is sent as information with
                                    ' ei 16.
                                    If xSeverity < 4 Then
                                        EntryLogs.Add("es" & logindex & "a" & RCount, FormatString("1"))
                                    ElseIf xSeverity = 4 Then
                                        EntryLogs.Add("es" & logindex & "a" & RCount, FormatString("3"))
                                    Else
                                        EntryLogs.Add("es" & logindex & "a" & RCount, FormatString("2"))
                                    End If
                                    EntryLogs.Add("eg" & logindex & "a" & RCount, FormatString(usdatetime.ToString("MM/dd/yyyy HH:mm:ss")))
                                    ' Limit Event Message to 60 chars.. we can truncate on server
                                    Dim usErrString As String
                                    Try
                                        usErrString = uspmch.Groups(4).ToString
                                        If usErrString.Length > 60 Then
                                            EntryLogs.Add("em" & logindex & "a" & RCount, FormatString(usErrString.Substring(0, 59)))
                                        Else
                                            EntryLogs.Add("em" & logindex & "a" & RCount, FormatString(usErrString))
                                        End If
                                    Catch

                                        EntryLogs.Add("em" & logindex & "a" & RCount, "Error Reading Message")
                                    End Try
                                    ' ei carries the facility here, not an event ID.
                                    EntryLogs.Add("ei" & logindex & "a" & RCount, FormatString(xFacility.ToString))
                                    RCount += 1
                                End If
                            Catch

                            End Try
                            If RCount > 300 Then Exit For
                            Threading.Thread.Sleep(0)
                        Next
                        usMatches = Nothing
                    End If
                    ' Event Log Name
                    EntryLogs.Add("EL" & logindex, "Syslog")
                    EntryLogs.Add("SCMD", "6")
                    GC.Collect()
                    ' The syslog send is the last step, and its processed reply becomes the
                    ' function's result. If anything in this block throws, execution falls through
                    ' to Return True.
                    Return ProcessIncomingCommands(SendInfo(3, EntryLogs, ""))
                Catch
                End Try


            End If
            Return True ' Send Only
        Catch ex As Exception
            ' Reached only by exceptions outside the inner handlers. It logs the exception source
            ' and message and reports False.
            LogError.LogEvent("Event Logs " & ex.Source & " - " & ex.Message)
            Return False
        End Try

    End Function
End Module
