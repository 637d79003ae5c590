Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions

Imports EvvaLin.modTicket
Imports lt = EvvaLin.modDatabase
Imports ltlog = EvvaLin.modLogEvent


''' <summary>
''' Handles one POST from a client agent. It hashes the sorted names of the posted fields and passes
''' the digest to LoginUser, then uses the CMD field to choose a task: record status, command
''' results, inventory or alerts in MySQL, return a schedule or configuration, or open a ticket.
''' After an authenticated task it claims the computer's pending commands, compresses them and
''' writes them between "|||" separators, ending with the login result. A ComputerID of zero takes
''' the registration path instead, which adds a computer row and returns its id with an encrypted
''' password. One connection is opened near the start, shared by every query and closed at the end.
''' </summary>
Public Class WebForm1
	Inherits System.Web.UI.Page

#Region "Web Form Designer Generated Code"

	'This call is required by the Web Form Designer.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

	End Sub

	Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Init
		'CODEGEN: This method call is required by the Web Form Designer
		'Do not modify it using the code editor.
		InitializeComponent()
	End Sub

#End Region

	''' <summary>
	''' Every branch writes into the buffered response. The final block closes the connection and
	''' flushes on every path except a failed connection open, which returns early.
	''' </summary>
	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim DBConn As MySqlConnection
		Dim CID, LocID, ClientId As Integer
		Dim Sql As String
		Dim Sql2 As String
		Dim DBCommand As MySqlCommand
		Dim DBR As MySqlDataReader
		Dim Password As String
		Dim intVersion As Integer
		Dim strOutput As String
		Dim strLog As String = ""
		Dim intCommand As Integer
		' With buffering on and an expiry already in the past, no cached reply is reused, and
		' nothing reaches the client before the Flush at the end of the method.
		Response.Buffer = True
		Response.Expires = 0
		Response.ExpiresAbsolute = Now()
		Dim T As Long = Now.Ticks
		Try
			' A request without an "i" field is only logged with its query string and caller
			' address. DBConn stays Nothing in that case, which the closing Try at the end
			' absorbs.
			If Request.Form("i") Is Nothing = False Then
				' These assignments convert strings to Integer implicitly. A non-numeric i, c or l
				' throws, and the outermost Catch logs it as "ASP Error" with no reply written.
				CID = Request.Form("i")
				ClientId = Request.Form("c")
				LocID = Request.Form("l")
				Dim strPW As String = Request.Form("p")
				Dim sha1Obj As New System.Security.Cryptography.SHA1CryptoServiceProvider
				' The field names, not their values, are the input to the digest computed below.
				Dim i As IEnumerator = Request.Form.AllKeys.GetEnumerator
				Dim Ctr As Integer
				Ctr = 0
				Try
					' The version is the v field with its dots removed, so "4.3.3" becomes 433. If
					' v is missing, Replace throws on Nothing. If v is not numeric, CInt throws.
					' Either way the empty Catch leaves intVersion at 0.
					intVersion = CInt(Request.Form("v").Replace(".", ""))
				Catch
				End Try
				strLog = "Version:" & intVersion
				' Holds each distinct non-null field name once, so a name posted twice adds to the
				' digest only once.
				Dim theStringKeys As New ArrayList
				' Ctr counts every name it sees, including nulls and repeats. For a version above
				' 432 the loop stops once Ctr reaches 21, so only the first 21 names are
				' considered. Older clients, and those whose version did not parse, have all their
				' names considered.
				While i.MoveNext
					Ctr += 1
					If (i.Current Is Nothing = False And theStringKeys.Contains(i.Current) = False) Then
						theStringKeys.Add(i.Current)
					End If
					If Ctr > 20 And intVersion > 432 Then
						Exit While
					End If
				End While
				strLog = "Login:" & CID
				' Sorting makes the digest independent of the order in which the client posted its
				' fields. For example, the names v, i and p sort to i, p, v and join to "ipv".
				theStringKeys.Sort()
				Dim bVal As String
				For Each bVal In theStringKeys
					If Not bVal = "" Then
						' Password starts as Nothing, and & treats Nothing as empty, so the first
						' name becomes the whole string.
						Password &= bVal
					End If
				Next
				theStringKeys = Nothing
				' The joined names are ASCII-encoded, SHA-1 hashed and Base64 encoded, which gives
				' a 28-character string. LoginUser receives this digest, and the registration path
				' compares it with the decrypted p field.
				Password = Convert.ToBase64String(sha1Obj.ComputeHash(System.Text.Encoding.ASCII.GetBytes(Password)))
				sha1Obj = Nothing
				strLog &= " CMD:" & Request.Form("CMD")
				Try
					' If the first open fails, the code waits two seconds and tries once more. If
					' the retry also fails, the error and any inner message are logged and the
					' method returns with an empty reply.
					DBConn = New MySqlConnection(GetConnString)
					DBConn.Open()
				Catch
					System.Threading.Thread.Sleep(2000)
					DBConn.ConnectionString = GetConnString()
					Try
						DBConn.Open()
					Catch ex As Exception
						LogEvent("Sql Open Conn Error" & ex.Message & " " & ex.StackTrace & " " & If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
						DBConn.Dispose()
						DBConn = Nothing
						Exit Sub
					End Try
				End Try
				' A missing or empty p field stops processing here. VB treats Nothing as equal to
				' "", so an absent field also matches. Only "Salt Error" is logged and nothing is
				' written back.
				If Password = "" Or strPW = "" Or DBConn.State <> ConnectionState.Open Then
					ltlog.LogEvent("Salt Error")
				Else
					'Check Login...
					Try
						' A positive CID is an existing computer and zero asks for registration. A
						' negative CID matches neither branch and gets no reply.
						If CID > 0 Then
							' A result longer than two characters counts as success and is echoed
							' as the last segment of the reply. "1" is handled as an unknown
							' account, and any other value as a failed request.
							Dim strLogin As String = LoginUser(strPW, CID, Password, DBConn)
							If strLogin.Length > 2 Then
								strLog &= " SVer:" & strLogin
								Dim umngr As New cSecurity(strPW)
								Try
									'Update LastContact in the computer row...
									Select Case Request.Form("CMD")
										' Heartbeat. It updates the computer row, then refreshes
										' the agents the client lists as online or offline.
										Case 1
											'Status
											Try
												' Form lookups ignore case, so the test on "lic" and
												' the value read from "Lic" refer to the same field.
												' When it is absent, the second statement is used
												' and LicensesInUse keeps its value.
												If Request.Form("lic") <> "" Then
													'Update 08-23/2005 Added Licensees to the Computer Screen
													Sql = "Update computers SET LastContact=NOW(),ServiceVersion=" & CheckString(Request.Form("v"), ",", True) _
													 & "Flags=" & Integer.Parse(Request.Form("f")) & ",Username=" & CheckString(Request.Form("u"), "", True) & ",CPUUsage=0" & SqlNumber(Request.Form("cpu")) _
													 & ",TotalMemory=0" & SqlNumber(Request.Form("tm")) & ",MemoryAvail=0" & SqlNumber(Request.Form("Mem")) & ",LicensesInUse=" & CheckString(Request.Form("Lic"), ",", True) _
													 & "LocalAddress=" & CheckString(Request.Form("IP"), ",", True) & "RouterAddress=" & CheckString(Request.ServerVariables("REMOTE_ADDR"), "", True) & " WHERE ComputerID=" & CID
												Else
													' CheckString places its second argument after the
													' value, which is why the next column name follows
													' without a comma. Numbers are written after a
													' literal 0, so an empty cpu gives "0", "15" gives
													' "015" (read as 15), and a rejected value gives
													' "00". Integer.Parse of a missing f throws, and the
													' Catch below logs the exception message with the
													' previous Sql.
													Sql = "Update computers SET LastContact=NOW(),ServiceVersion=" & CheckString(Request.Form("v"), ",", True) _
													 & "Flags=" & Integer.Parse(Request.Form("f")) & ",Username=" & CheckString(Request.Form("u"), "", True) & ",CPUUsage=0" & SqlNumber(Request.Form("cpu")) _
													 & ",TotalMemory=0" & SqlNumber(Request.Form("tm")) & ",MemoryAvail=0" & SqlNumber(Request.Form("Mem")) & ",LocalAddress=" & CheckString(Request.Form("IP"), ",", True) _
													 & "RouterAddress=" & CheckString(Request.ServerVariables("REMOTE_ADDR"), "", True) & " WHERE ComputerID=" & CID
												End If
												' The row is written before the agent lists are
												' handled, so a failure in the agent updates still
												' leaves the heartbeat recorded.
												ExecuteSQL(Sql, DBConn)
												' netm and netmf are comma lists of agent ids with a
												' trailing comma. If netm is absent, TrimEnd throws
												' on Nothing and the empty Catch also skips the
												' netmf update.
												Try
													'Networks Online / Offline...
													If Request.Form("netm").TrimEnd(",") <> "" Then
														'Online
														ExecuteSQL("Update agents set LastScan=Now(),ComputerID=" & CID & " Where AgentID IN (" & SqlNumberList(Request("netm").TrimEnd(",")) & ");", DBConn)
														' Checks grows by the seconds elapsed since
														' LastSuccessDate, so it accumulates online time
														' across heartbeats. If the last success was 60
														' seconds ago, Checks rises by 60 and the date
														' resets to now.
														ExecuteSQL("Update h_agents Set Checks=Checks+TIMESTAMPDIFF(SECOND,LastSuccessDate,Now()),LastSuccessDate=Now() Where AgentID IN (" & SqlNumberList(Request("netm").TrimEnd(",")) & ");", DBConn)
													End If
													If Request.Form("netmf").TrimEnd(",") <> "" Then
														'Offline
														ExecuteSQL("Update agents set LastScan=Now(),ComputerID=" & CID & " Where AgentID IN (" & SqlNumberList(Request("netmf").TrimEnd(",")) & ");", DBConn)
														' The offline list works the same way on Fails and
														' LastFailDate. For each agent, only the counter for
														' the state reported in this request changes.
														ExecuteSQL("Update h_agents Set Fails=Fails+TIMESTAMPDIFF(SECOND,LastFailDate,Now()),LastFailDate=Now() Where AgentID IN (" & SqlNumberList(Request("netmf").TrimEnd(",")) & ");", DBConn)
													End If
												Catch
												End Try
											Catch ex As Exception
												'Don't care if it fails
												LogEvent("Status " & ex.Message & " " & Sql)
											End Try
										' Result of a finished command. E is the exit code, D the
										' command id, O optional compressed output, and R the
										' command number that adds extra bookkeeping.
										Case 2
											'Commands
											Try
												' Without both E and D nothing is recorded, and the
												' command row keeps the status it was given when it
												' was sent.
												If Request.Form("E") <> "" And Request.Form("D") <> "" Then
													' Without O, the stored output is "OK" for exit code
													' 0 and "ERR" otherwise. If O cannot be
													' uncompressed, the output is empty and the row is
													' still closed.
													If Request.Form("O") = "" Then
														If CDbl(Request.Form("E")) = 0 Then
															strOutput = "OK"
														Else
															strOutput = "ERR"
														End If
													Else
														'Able to compress diagnostic data from a client!
														Try
															strOutput = Uncompress(Request.Form("O"))
														Catch ex As Exception
															strOutput = ""
														End Try
													End If
													' A non-numeric D, E or R throws inside this Try.
													' The exception is logged as "Finish Command" and
													' the command row is not updated.
													intCommand = CInt(Request.Form("D"))

													' If R is absent, its Length throws on Nothing. That
													' also leaves the command row unchanged.
													If Request.Form("R").Length > 0 AndAlso IsNumeric(Request.Form("R")) Then

														Select Case CInt(Request.Form("R"))
															Case 3
																'Remote Control Operational
																'Update 09-30-09
																If IsNumeric(strOutput) Then
																	' DistributedApps is a list of ids, each followed by
																	' a comma. Putting a comma in front allows a
																	' whole-id LIKE match, so an id is appended only
																	' when it is absent. For example, "4,7," gains 9 to
																	' become "4,7,9,", while 7 leaves it unchanged.
																	ExecuteSQL("update computers set DistributedApps=concat(DistributedApps,'" & CInt(strOutput.Trim) & ",') where not concat(',',distributedapps) like '%," & CInt(strOutput.Trim) & ",%' and computerid=" & CID, DBConn)
																End If
															Case 91
																'Remote Control Non-Operational
																'Update 09-30-09
																If IsNumeric(strOutput) Then
																	' Removal puts a comma in front, replaces ",n," with
																	' a single comma, and drops the leading comma with
																	' substring(...,2). For example, removing 7 from
																	' "4,7,9," goes ",4,7,9," then ",4,9," then "4,9,".
																	ExecuteSQL("update computers set DistributedApps=substring(replace(concat(',',DistributedApps),'," & CInt(strOutput.Trim) & ",',','),2) where concat(',',distributedapps) like '%," & CInt(strOutput.Trim) & ",%' and computerid=" & CID, DBConn)
																End If
															Case 206
																'Ping Data
																'Update 12-7-200
																ExecuteSQL("Delete from datacache where cachetype=1 and computerid=" & CID, DBConn)
																ExecuteSQL("Insert Into datacache (ComputerID,CacheType,Data) Values(" & CID & ",1,COMPRESS(" & CheckString(strOutput, "));", True), DBConn)
															Case 207
																'Traceroute Data
																'Update 12-7-200
																ExecuteSQL("Delete from datacache where cachetype=2 and computerid=" & CID, DBConn)
																ExecuteSQL("Insert Into datacache (ComputerID,CacheType,Data) Values(" & CID & ",2,COMPRESS(" & CheckString(strOutput, "));", True), DBConn)
															Case 299
																'Error Logs from Client
																'Update 01-01-2007
																ExecuteSQL("INSERT INTO ErrorLogs (ComputerID,Data) Values(" & CID & "," & CheckString(strOutput, ");", True), DBConn)
																' The log text goes only into ErrorLogs. The command
																' row receives "OK" in its place.
																strOutput = "OK"
															' Here R is the id of a CustomCommands row, and its
															' ExtraField decides where the output is stored.
															' When the lookup gives "0", the output is kept only
															' on the command row. ON DUPLICATE KEY keeps one
															' value per computer and field.
															Case 500 To 999999
																'Custom command output goes into its extra field
																Dim strET As String
																strET = GetSQL("Select ExtraField From CustomCommands Where ID=" & CInt(Request.Form("R")), DBConn)
																If strET <> "0" Then
																	ExecuteSQL("Insert Into ExtraFieldData (ID,ExtraFieldID,Value) Values(" & CID & "," & strET & "," & CheckString(strOutput, ")", True) & " ON DUPLICATE KEY UPDATE Value=Values(Value);", DBConn)
																End If
																strET = Nothing
														End Select
													End If
													' Exit code 0 closes the command with status 3 and
													' anything else with status 4. The polling code
													' below moves commands through 0, 1 and 2.
													If CDbl(Request.Form("E")) = 0 Then
														ExecuteSQL("Update commands SET Status=3,Output=" & CheckString(strOutput, "", True) & " WHERE CmdID=" & intCommand, DBConn)
													Else
														ExecuteSQL("Update commands SET Status=4,Output=" & CheckString(strOutput, "", True) & " WHERE CmdID=" & intCommand, DBConn)
													End If
												End If
											Catch ex As Exception
												LogEvent("Finish Command " & ex.Message & " " & strOutput)
											End Try
										' Inventory. SCMD selects which kind of data the client
										' posted, and each kind has its own numbered fields.
										Case 3
											'Inventory
											Try
												Select Case Request.Form("SCMD")
													' The computer's network drive rows are deleted and
													' rebuilt from nl1, nm1, nu1 and upward. The loop
													' stops at the first empty or missing nl.
													Case 1 ' Network Drives
														Try
															Dim A As Integer = 1
															Sql = "Insert IGNORE Into networkdrives (ComputerID,Letter,Model,User) Values"
															ExecuteSQL("Delete From networkdrives Where ComputerID=" & CID, DBConn)
															While Request.Form("nl" & A) <> ""
																If Request.Form("nl" & A).Trim.Length > 0 Then
																	Sql &= "(" & CID & "," & CheckString(Request.Form("nl" & A), ",", True) & CheckString(Request.Form("nm" & A), ",", True) & CheckString(Request.Form("nu" & A), ")", True) & ","
																End If
																A += 1
															End While
															If A > 1 Then ExecuteSQL(Sql.TrimEnd(",") & ";", DBConn)
															'End Network Drives

															'Drives
															ExecuteSQL("Update drives SET missing=true Where ComputerID=" & CID, DBConn)
															A = 1
															While Request.Form("l" & A) <> ""
																Try

																	' An id of 0 means a drive the client has no server
																	' id for yet. A non-zero id is inserted only after
																	' the lookup below confirms it belongs to this
																	' computer.
																	If Integer.Parse(Request.Form("i" & A)) = 0 Then
																		'New Drive
																		'update 05-04-2010 Add Try Catch
																		Dim intDriveID As Integer = ExecuteSQLL("Insert Into drives (ComputerID,Letter,Size,Free,Model,SmartStatus,FileSystem,Missing) Values(" & CID & "," & CheckString(Request.Form("l" & A), ",0", True) & SqlNumber(Request.Form("s" & A)) & ",0" _
																		& SqlNumber(Request.Form("f" & A)) & "," & CheckString(Request.Form("m" & A), ",", True) & CheckString(Request.Form("di" & A), ",", True) & CheckString(Request.Form("fs" & A), ",", True) & "False);", DBConn)
																		' di is colon-separated, and its sixth field holds
																		' attributes separated by semicolons, each
																		' "id,value,worst,threshold". If di has fewer than
																		' six fields, index 5 throws and the per-drive Catch
																		' replies with id 0, even though the row was already
																		' inserted.
																		If Request.Form("di" & A).IndexOf(":"c) <> -1 Then
																			'SmartStatus Cont
																			Dim strAttributes As String() = Request.Form("di" & A).Split(":")(5).Split(";")
																			For Each strAttribute As String In strAttributes
																				If strAttribute.IndexOf(","c) <> -1 Then
																					Try
																						Dim strValues As String() = strAttribute.Split(",")
																						If strValues.Length > 3 Then
																							' Attributes with fewer than four parts are skipped.
																							' A failure on one attribute is swallowed, so the
																							' remaining attributes are still stored.
																							ExecuteSQL("Insert ignore into SmartAttributes (DriveID,AttributeID,computerid,`Value`,Worst,Threshold) Values(" & intDriveID & "," & SqlNumber(strValues(0)) & "," & CID & "," & SqlNumber(strValues(1)) & "," & SqlNumber(strValues(2)) & "," & SqlNumber(strValues(3)) & ") on duplicate key update `Value`=VALUES(`Value`),Worst=VALUES(Worst),Threshold=VALUES(Threshold);", DBConn)
																						End If
																					Catch
																					End Try
																				End If
																			Next
																		End If
																		' The reply entry is the in, m and l values joined,
																		' then ":id:". The client matches this text to its
																		' drive to learn the server id.
																		Response.Write(Request.Form("in" & A) & Request.Form("m" & A) & Request.Form("l" & A) & ":" & intDriveID & ":")
																	Else
																		' "-9999" is the value this code receives when the
																		' DriveID does not exist for this ComputerID. Only
																		' in that case is a fresh row inserted.
																		If GetSQL("Select DriveID From drives Where DriveID=" & Request.Form("i" & A) & " AND ComputerID=" & CID, DBConn) <> "-9999" Then
																			ExecuteSQL("Update drives SET Size=" & SqlNumber(Request.Form("s" & A)) & ",Free=" & SqlNumber(Request.Form("f" & A)) & ",Letter=" & CheckString(Request.Form("l" & A), ",", True) & "SmartStatus=" & CheckString(Request.Form("di" & A), ",", True) & "FileSystem=" & CheckString(Request.Form("fs" & A), ",", True) _
																			 & "Missing=False WHERE DriveID=" & Request.Form("i" & A), DBConn)
																			If Request.Form("di" & A).IndexOf(":"c) <> -1 Then
																				'SmartStatus Cont
																				Dim strAttributes As String() = Request.Form("di" & A).Split(":")(5).Split(";")
																				For Each strAttribute As String In strAttributes
																					If strAttribute.IndexOf(","c) <> -1 Then
																						Try
																							Dim strValues As String() = strAttribute.Split(",")
																							If strValues.Length > 3 Then
																								ExecuteSQL("Insert ignore into SmartAttributes (DriveID,AttributeID,computerid,`Value`,Worst,Threshold) Values(" & Request.Form("i" & A) & "," & SqlNumber(strValues(0)) & "," & CID & "," & SqlNumber(strValues(1)) & "," & SqlNumber(strValues(2)) & "," & SqlNumber(strValues(3)) & ") on duplicate key update `Value`=VALUES(`Value`),Worst=VALUES(Worst),Threshold=VALUES(Threshold);", DBConn)
																							End If
																						Catch
																						End Try
																					End If
																				Next
																			End If

																			' Echoes back the id the client already had,
																			' confirming it for this drive.
																			Response.Write(Request.Form("in" & A) & Request.Form("m" & A) & Request.Form("l" & A) & ":" & Request.Form("i" & A) & ":")
																		Else
																			' Unlike the new-drive insert, this one has no 0
																			' before the size, so an empty size goes into the
																			' SQL as nothing.
																			Dim intNewDriveID As Integer = ExecuteSQLL("Insert Into drives (ComputerID,Letter,Size,Free,Model,SmartStatus,FileSystem,Missing) Values(" & CID & "," & CheckString(Request.Form("l" & A), ",", True) & SqlNumber(Request.Form("s" & A)) & "," _
																				& SqlNumber(Request.Form("f" & A)) & "," & CheckString(Request.Form("m" & A), ",", True) & CheckString(Request.Form("di" & A), ",", True) & CheckString(Request.Form("fs" & A), ",", True) & "False);", DBConn)
																			If Request.Form("di" & A).IndexOf(":"c) <> -1 Then
																				'SmartStatus Cont
																				Dim strAttributes As String() = Request.Form("di" & A).Split(":")(5).Split(";")
																				For Each strAttribute As String In strAttributes
																					If strAttribute.IndexOf(","c) <> -1 Then
																						Try
																							Dim strValues As String() = strAttribute.Split(",")
																							If strValues.Length > 3 Then
																								ExecuteSQL("Insert ignore into SmartAttributes (DriveID,AttributeID,computerid,`Value`,Worst,Threshold) Values(" & intNewDriveID & "," & SqlNumber(strValues(0)) & "," & CID & "," & SqlNumber(strValues(1)) & "," & SqlNumber(strValues(2)) & "," & SqlNumber(strValues(3)) & ") on duplicate key update `Value`=VALUES(`Value`),Worst=VALUES(Worst),Threshold=VALUES(Threshold);", DBConn)
																							End If
																						Catch
																						End Try
																					End If
																				Next
																			End If
																			' Reports the replacement id so the client replaces
																			' its unknown id with it.
																			Response.Write(Request.Form("in" & A) & Request.Form("m" & A) & Request.Form("l" & A) & ":" & intNewDriveID & ":")
																		End If
																	End If
																Catch ex As Exception
																	LogEvent("disk " & ex.Message)
																	' Any failure on one drive is logged and answered
																	' with id 0. The loop then continues with the next
																	' drive.
																	Response.Write(Request.Form("in" & A) & Request.Form("m" & A) & Request.Form("l" & A) & ":0:")
																End Try
																A += 1
															End While
														Catch ex As Exception
															LogEvent("Drives " & ex.Message & " - " & Sql)
														End Try
														'end drives
													Case 2 'Hardware
														' Sql collects "Column=value," fragments only for
														' fields that were posted. Left then drops the final
														' comma. For example, if only tz=5 is sent, Sql is
														' "TimeZone=5," and the statement sets just
														' TimeZone.
														Try
															Sql = ""
															' A pcd value also stamps LastInventory, so an
															' inventory without a PC date leaves that timestamp
															' unchanged.
															If Request.Form("pcd") <> "" Then Sql &= "LastInventory=Now(),PCDate=" & CheckString(Request.Form("pcd"), ",", True)
															If Request.Form("tz") <> "" Then Sql &= "TimeZone=" & SqlNumber(Request.Form("tz")) & ","
															If Request.Form("os") <> "" Then Sql &= "OS=" & CheckString(Request.Form("os"), ",", True)
															If Request.Form("wd") <> "" Then Sql &= "WinDir=" & CheckString(Request.Form("wd"), ",", True)
															If Request.Form("ver") <> "" Then Sql &= "Version=" & CheckString(Request.Form("ver"), ",", True)
															If Request.Form("n") <> "" Then Sql &= "Name=" & CheckString(Request.Form("n"), ",", True)
															If Request.Form("do") <> "" Then Sql &= "Domain=" & CheckString(Request.Form("do"), ",", True)
															If Request.Form("bn") <> "" Then Sql &= "BiosName=" & CheckString(Request.Form("bn"), ",", True)
															If Request.Form("bv") <> "" Then Sql &= "BiosVer=" & CheckString(Request.Form("bv"), ",", True)
															If Request.Form("bm") <> "" Then Sql &= "BiosMFG=" & CheckString(Request.Form("bm"), ",", True)
															If Request.Form("bf") <> "" Then Sql &= "BiosFlash=" & CheckString(Request.Form("bf"), ",", True)
															If Request.Form("usb") <> "" Then Sql &= "USB=" & CheckString(Request.Form("usb"), ",", True)
															If Request.Form("tp") <> "" Then Sql &= "Tape=" & CheckString(Request.Form("tp"), ",", True)
															If Request.Form("so") <> "" Then Sql &= "Sound=" & CheckString(Request.Form("so"), ",", True)
															If Request.Form("sc") <> "" Then Sql &= "SCSI=" & CheckString(Request.Form("sc"), ",", True)
															If Request.Form("sr") <> "" Then Sql &= "Serial=" & CheckString(Request.Form("sr"), ",", True)
															If Request.Form("pr") <> "" Then Sql &= "Parallel=" & CheckString(Request.Form("pr"), ",", True)
															If Request.Form("irq") <> "" Then Sql &= "IRQ=" & CheckString(Request.Form("irq"), ",", True)
															If Request.Form("dma") <> "" Then Sql &= "DMA=" & CheckString(Request.Form("dma"), ",", True)
															If Request.Form("add") <> "" Then Sql &= "Address=" & CheckString(Request.Form("add"), ",", True)
															If Request.Form("prt") <> "" Then Sql &= "Ports=" & CheckString(Request.Form("prt"), ",", True)
															If Request.Form("mem") <> "" Then Sql &= "Memory=" & CheckString(Request.Form("mem"), ",", True)
															If Request.Form("cpu") <> "" Then Sql &= "Processors=" & CheckString(Request.Form("cpu"), ",", True)
															If Request.Form("vid") <> "" Then Sql &= "Video=" & CheckString(Request.Form("vid"), ",", True)
															If Request.Form("nic") <> "" Then Sql &= "Nic=" & CheckString(Request.Form("nic"), ",", True)
															If Request.Form("dns") <> "" Then Sql &= "DNSInfo=" & CheckString(Request.Form("dns"), ",", True)
															If Request.Form("mod") <> "" Then Sql &= "Modems=" & CheckString(Request.Form("mod"), ",", True)
															If Request.Form("shr") <> "" Then Sql &= "Shares=" & CheckString(Request.Form("shr"), ",", True)
															If Request.Form("email") <> "" Then Sql &= "UserAccounts=" & CheckString(Request.Form("email"), ",", True)
															If Request.Form("vis") <> "" Then Sql &= "VirusScanner=" & CheckString(Request.Form("vis"), ",", True)
															If Request.Form("vidt") <> "" Then Sql &= "VirusDefs=" & CheckString(Request.Form("vidt"), ",", True)
															' vrn is stored as the absolute value of its
															' integer. A non-numeric vrn throws and abandons the
															' whole hardware update, which is then logged.
															If Request.Form("vrn") <> "" Then Sql &= "VirusAP=" & CheckString(Math.Abs(CInt(Request.Form("vrn"))), ",", True)
															If Request.Form("lic") <> "" Then Sql &= "Licenses=" & CheckString(Request.Form("lic"), ",", True)
															If Request.Form("wupd") <> "" Then Sql &= "WindowsUpdate=" & CheckString(Request.Form("wupd"), ",", True)
															If Request.Form("blst") <> "" Then Sql &= "BrowseList=" & CheckString(Request.Form("blst"), ",", True)
															If Sql <> "" Then
																Sql = "Update computers SET " & Left(Sql, Len(Sql) - 1) & " WHERE ComputerID=" & CID
																ExecuteSQL(Sql, DBConn)
															End If
															If Request.Form("seat") <> "" Then
																Sql = "Update computers SET "
																' The asset tag is written only while the stored tag
																' has zero length. Once a tag is on record, later
																' inventories leave it alone.
																Sql &= "AssetTag=" & CheckString(Request.Form("seat"), " ", True) & " WHERE length(assettag)=0 and  ComputerID=" & CID
																ExecuteSQL(Sql, DBConn)
															End If
														Catch ex As Exception
															LogEvent("Hardware  " & ex.Message & " - " & Sql)
														End Try
													' Processes are added to the current list, and
													' changes since the last audit go to h_processes as
													' action 1 (started) or action 2 (gone). The user
													' comes from the URL-decoded u field, or
													' "OldService" when u is absent.
													Case 3 'Processes
														' Extra 10-20-08 Patch for Partial Client(Service) Installations...
														Try
															Dim increment As Integer = 1
															Dim strUser As String
															If Request.Form("u") <> "" Then
																strUser = System.Web.HttpUtility.UrlDecode(Request.Form("u"))
															Else
																strUser = "OldService"
															End If
															Sql = "Insert IGNORE Into processes (ComputerID,Name,ProcID,Priority,CreationDate,ProcPath,CPUTime,MemSize,Args,Modules) Values"
															Sql2 = "Insert IGNORE Into h_processes (ComputerID,Name,Action,LoggedInUser) Values"
															' The audit result is handled as a comma-separated
															' list of names from the previous inventory.
															' Wrapping both lists in commas makes every match
															' compare whole names.
															Dim strCheck As String = GetSQL("Select sp_AuditProcess(" & CID & ");", DBConn)
															Dim strCheckProcesses As String = ","
															While System.Web.HttpUtility.UrlDecode(Request.Form("pn" & increment)) <> ""
																strCheckProcesses &= System.Web.HttpUtility.UrlDecode(Request.Form("pn" & increment)) & ","
																Sql &= "(" & CID & "," & CheckString(Request.Form("pn" & increment), ",", True) & CheckString(Request.Form("pid" & increment), ",", True) & CheckString(Request.Form("pri" & increment), ",", True) & CheckString(Request.Form("ps" & increment), ",", True) & CheckString(Request.Form("pp" & increment), ",", True) & CheckString(Request.Form("pt" & increment), ",", True) & CheckString(Request.Form("pm" & increment), ",", True) & CheckString(Request.Form("pa" & increment), ",", True) & CheckString(Request.Form("pmd" & increment), "),", True)
																' A reported name missing from the audit list is
																' logged with action 1. For example, an audit list
																' of "a,b" with a report of b and c logs c as
																' started.
																If InStr("," & strCheck & ",", "," & System.Web.HttpUtility.UrlDecode(Request.Form("pn" & increment)) & ",") = 0 Then
																	Sql2 &= "(" & CID & "," & CheckString(Request.Form("pn" & increment), ",", True) & "1," & CheckString(strUser, "),", True)
																End If
																increment += 1
																' Sleep(0) gives up the rest of the thread's time
																' slice between items on long lists.
																System.Threading.Thread.Sleep(0)
															End While
															' The statement runs only when at least one row was
															' appended, since the bare header ends in "Values"
															' and not in a comma.
															If Sql.EndsWith(",") Then
																ExecuteSQL(Sql.TrimEnd(",") & ";", DBConn)
															End If
															If Sql2.EndsWith(",") Then
																ExecuteSQL(Sql2.TrimEnd(",") & ";", DBConn)
															End If
															Sql = "Insert IGNORE Into h_processes (ComputerID,Name,Action,LoggedInUser) Values"
															Dim ProcessArray As String() = Split(strCheck, ",")
															' Audit names absent from this report are logged
															' with action 2. In the example above, a is logged
															' as gone. Empty and single-space entries are
															' ignored.
															For Each processargument As String In ProcessArray
																If processargument <> "" And processargument <> " " Then
																	If InStr(strCheckProcesses, "," & processargument & ",") = 0 Then
																		Sql &= "(" & CID & "," & CheckString(processargument, ",", True) & "2," & CheckString(strUser, "),", True)
																	End If
																End If
															Next
															If Sql.EndsWith(",") Then
																ExecuteSQL(Sql.TrimEnd(",") & ";", DBConn)
															End If

														Catch ex As Exception
															LogEvent("Processes " & ex.Message & " - " & Sql & vbCrLf & Sql2)
														End Try
													' Software follows the same pattern as processes,
													' using h_apps and the audit list from sp_AuditApps.
													Case 4 'Software
														Try
															Dim strUser As String
															If Request.Form("u") <> "" Then
																strUser = System.Web.HttpUtility.UrlDecode(Request.Form("u"))
															Else
																strUser = "OldService"
															End If
															Dim increment As Integer = 1
															Sql = "Insert IGNORE Into software (ComputerID,Name,Location,DateInstalled,Size) Values"
															Sql2 = "Insert IGNORE Into h_apps (ComputerID,Name,Action,LoggedInUser) Values"
															Dim CheckApps As String = "," & GetSQL("Select sp_AuditApps(" & CID & ");", DBConn)
															' "-9999" means no earlier audit list. In that case
															' the list is emptied and no action-1 rows are
															' written, so a first inventory does not record
															' every application as newly installed.
															If CheckApps = ",-9999" Then CheckApps = ","
															Dim Software As String = ","
															While System.Web.HttpUtility.UrlDecode(Request.Form("sn" & increment)) <> ""
																Software &= System.Web.HttpUtility.UrlDecode(Request.Form("sn" & increment)) & ","
																' A zero size is not placed in front here, so an
																' empty si goes into the statement as nothing.
																Sql &= "(" & CID & "," & CheckString(Request.Form("sn" & increment), ",", True) & CheckString(Request.Form("sl" & increment), ",", True) & CheckString(Request.Form("sd" & increment), ",", True) & SqlNumber(Request.Form("si" & increment)) & "),"
																If CheckApps <> "," Then
																	If InStr(CheckApps & ",", "," & System.Web.HttpUtility.UrlDecode(Request.Form("sn" & increment)) & ",") = 0 Then
																		Sql2 &= "(" & CID & "," & CheckString(Request.Form("sn" & increment), ",", True) & "1," & CheckString(strUser, "),", True)
																	End If
																End If
																increment += 1
																System.Threading.Thread.Sleep(0)
															End While
															If Sql.EndsWith(",") Then
																ExecuteSQL(Sql.TrimEnd(",") & ";", DBConn)
															End If
															If Sql2.EndsWith(",") Then
																ExecuteSQL(Sql2.TrimEnd(",") & ";", DBConn)
															End If
															Sql = "Insert IGNORE Into h_apps (ComputerID,Name,Action,LoggedInUser) Values"
															Dim Audit As String() = Split(CheckApps, ",")
															For Each app As String In Audit
																' The literal "-9999" is also skipped here, so it is
																' never recorded as a removed application.
																If app <> "" And app <> " " And app <> "-9999" Then
																	If InStr(Software, "," & app & ",") = 0 Then
																		Sql &= "(" & CID & "," & CheckString(app, ",", True) & "2," & CheckString(strUser, "),", True)
																	End If
																End If
															Next
															If Sql.EndsWith(",") Then
																ExecuteSQL(Sql.TrimEnd(",") & ";", DBConn)
															End If

														Catch ex As Exception
															LogEvent("Software " & ex.Message & " - " & Sql & vbCrLf & Sql2)
														End Try
													' The computer's autostartup rows are deleted and
													' rebuilt from ssi, ssn, ssv, ssf 1 and upward,
													' stopping at the first empty ssi.
													Case 5 'Spyware
														Try
															Dim A As Integer = 1
															Sql = "Insert IGNORE Into autostartup (ComputerID,AutoDefID,Name,Value,Filename) Values"
															ExecuteSQL("Delete From autostartup Where ComputerID=" & CID, DBConn)
															While Request.Form("ssi" & A) <> ""
																Sql &= "(" & CID & "," & CheckString(Request.Form("ssi" & A), ",", True) & CheckString(Request.Form("ssn" & A), ",", True) & CheckString(Request.Form("ssv" & A), ",", True) & CheckString(Request.Form("ssf" & A), "),", True)
																A += 1
																System.Threading.Thread.Sleep(0)
															End While
															If A > 1 Then
																ExecuteSQL(Sql.TrimEnd(",") & ";", DBConn)
															End If
														Catch ex As Exception
															LogEvent("Spyware " & ex.Message & " - " & Sql)
														End Try
													' Events use two indexes. EL<A> names a log, and its
													' entries are et<A>a<B> and related fields, with B
													' starting at 0. For example, EL1 has entries et1a0,
													' et1a1 and so on.
													Case 6 'Events
														Try
															Dim A As Integer = 1
															Sql = "Insert IGNORE Into EventLogs (ComputerID,LogName,EventType,Source,TimeGen,Message,EventID) Values "
															While Request.Form("EL" & A) <> ""
																' Only logs named in this request are cleared, so
																' logs the client did not send keep their stored
																' rows. Entries from every log go into one INSERT.
																ExecuteSQL("Delete From EventLogs where ComputerID=" & CID & " and LogName=" & CheckString(Request.Form("EL" & A), ";", True), DBConn)
																Dim B As Long = 0
																While Request.Form("et" & A & "a" & B) <> ""
																	Sql &= "(" & CID & "," & CheckString(Request.Form("EL" & A), ",", True) & CheckString(Request.Form("es" & A & "a" & B), ",", True) & CheckString(Request.Form("et" & A & "a" & B), ",", True) & CheckString(Request.Form("eg" & A & "a" & B), ",", True) & CheckString(Request.Form("em" & A & "a" & B), ",", True) & CheckString(Request.Form("ei" & A & "a" & B), ")", True) & ","
																	B += 1
																	System.Threading.Thread.Sleep(0)
																End While
																A += 1
															End While
															If Sql.EndsWith(",") Then
																ExecuteSQL(Sql.TrimEnd(",") & ";", DBConn)
															End If
														Catch ex As Exception
															LogEvent("Events " & ex.Message & " - " & Sql)
														End Try
													' The computer's printer rows are replaced by pn,
													' pa, ppn, pr, pp, pu 1 and upward.
													Case 7 'Printers
														Try
															Dim A As Integer = 1
															Sql = "Insert IGNORE Into Printers (ComputerID,Name,Attributes,PortName,Resolution,PaperTypes,User) Values"
															ExecuteSQL("Delete From Printers Where ComputerID=" & CID, DBConn)
															Try
																' When pn<A> is missing, Trim throws on Nothing and
																' the empty Catch ends the loop. A>1 still tells
																' whether any row was added.
																While Request.Form("pn" & A).Trim <> ""
																	Sql &= "(" & CID & "," & CheckString(Request.Form("pn" & A), ",", True) & CheckString(Request.Form("pa" & A), ",", True) & CheckString(Request.Form("ppn" & A), ",", True) & CheckString(Request.Form("pr" & A), ",", True) & CheckString(Request.Form("pp" & A), ",", True) & CheckString(Request.Form("pu" & A), ")", True) & ","
																	A += 1
																	System.Threading.Thread.Sleep(0)
																End While
															Catch
															End Try
															If A > 1 Then ExecuteSQL(Sql.TrimEnd(",") & ";", DBConn)
														Catch ex As Exception
															LogEvent("Printer " & ex.Message & " - " & Sql)
														End Try
													' The computer's service rows are replaced by ssn,
													' ssd, sss, ssp 1 and upward. SCMD separates these
													' from the autostartup fields that share the ssn
													' name.
													Case 8 'Services
														Try
															Dim A As Integer = 1
															Sql = "Insert IGNORE Into services (ComputerID,Name,Display,State,Startup) Values"
															ExecuteSQL("Delete From services Where ComputerID=" & CID, DBConn)
															While Request.Form("ssn" & A) <> ""
																Sql &= "(" & CID & "," & CheckString(Request.Form("ssn" & A), ",", True) & CheckString(Request.Form("ssd" & A), ",", True) & CheckString(Request.Form("sss" & A), ",", True) & CheckString(Request.Form("ssp" & A), "),", True)
																A += 1
																System.Threading.Thread.Sleep(0)
															End While
															If A > 1 Then ExecuteSQL(Sql.TrimEnd(",") & ";", DBConn)
														Catch ex As Exception
															LogEvent("Services  " & ex.Message & " - " & Sql)
														End Try
													' Holds one Network row per computer, deleted and
													' then reinserted. The values are appended in the
													' column order of the INSERT header, so a change to
													' either must be matched in the other.
													Case 9 'Net Analisys
														Try
															Dim A As Integer = 1
															ExecuteSQL("Delete From Network Where ComputerID=" & CID, DBConn)
															Sql = "Insert into Network (ComputerID,IP,ExternalName,Router,ExternalIP,sechop,SecHopName,thirdhop,thirdhopname,seclasthop,seclasthopname,lasthop,lasthopname,trace,localhosts,Hubhosts) Values("
															Sql &= CID & ","
															' If the address the server sees is in the client's
															' IPS list, that address is stored as IP and
															' ExternalName is resolved from RT. Otherwise the
															' client's IP is stored and the name is resolved
															' from the server-side address. A failed reverse
															' lookup stores the raw address.
															If Request.Form("IPS").IndexOf(Request.ServerVariables("REMOTE_ADDR")) > -1 Then
																'This code does not work with nat
																Sql &= CheckString(Request.ServerVariables("REMOTE_ADDR"), ",", True)
																Try
																	Sql &= CheckString(System.Net.Dns.GetHostByAddress(Request.Form("RT")).HostName.ToString, ",", True)
																Catch ex As Exception
																	Sql &= CheckString(Request.Form("RT"), ",", True)
																End Try
															Else
																Sql &= CheckString(Request.Form("IP"), ",", True)
																Try
																	Sql &= CheckString(System.Net.Dns.GetHostByAddress(Request.ServerVariables("REMOTE_ADDR")).HostName.ToString, ",", True)
																Catch ex As Exception
																	Sql &= CheckString(Request.ServerVariables("REMOTE_ADDR"), ",", True)
																End Try
															End If
															Sql &= CheckString(Request.Form("RT"), ",", True)
															Sql &= CheckString(Request.ServerVariables("REMOTE_ADDR"), ",", True)
															' Missing hops fall back toward the last hop.
															' Without SH, both the second and third hop slots
															' take LH and LHN. Without TH, the third slot
															' repeats SH and SHN.
															If Request.Form("SH") = "" Then
																Sql &= CheckString(Request.Form("LH"), ",", True)
																Sql &= CheckString(Request.Form("LHN"), ",", True)
																Sql &= CheckString(Request.Form("LH"), ",", True)
																Sql &= CheckString(Request.Form("LHN"), ",", True)
															Else
																Sql &= CheckString(Request.Form("SH"), ",", True)
																Sql &= CheckString(Request.Form("SHN"), ",", True)
																If Request.Form("TH") = "" Then
																	Sql &= CheckString(Request.Form("SH"), ",", True)
																	Sql &= CheckString(Request.Form("SHN"), ",", True)
																Else
																	Sql &= CheckString(Request.Form("TH"), ",", True)
																	Sql &= CheckString(Request.Form("THN"), ",", True)
																End If
															End If
															' The second-to-last hop also falls back to LH and
															' LHN when SLH is empty.
															If Request.Form("SLH") = "" Then
																Sql &= CheckString(Request.Form("LH"), ",", True)
																Sql &= CheckString(Request.Form("LHN"), ",", True)
															Else
																Sql &= CheckString(Request.Form("SLH"), ",", True)
																Sql &= CheckString(Request.Form("SLHN"), ",", True)
															End If
															Sql &= CheckString(Request.Form("LH"), ",", True)
															Sql &= CheckString(Request.Form("LHN"), ",", True)
															Sql &= CheckString(Request.Form("tr"), ",", True)
															Sql &= CheckString(Request.Form("loh"), ",", True)
															Sql &= CheckString(Request.Form("sn"), ");", True)
															ExecuteSQL(Sql, DBConn)
														Catch ex As Exception
															LogEvent("Net Analisys " & ex.Message & " " & Sql)
														End Try
													' The row for this drive and computer is always
													' deleted. A new one is inserted only when df0 is
													' present.
													Case 10
														'Defragmentation
														Try
															ExecuteSQL("Delete From defragmentation Where DriveID=" & SqlNumber(Request.Form("dID")) & " AND ComputerID=" & CID, DBConn)
															If Request.Form("df0") <> "" Then
																' The two layouts read the same field numbers into
																' different columns. FAT skips df11 to df15 and
																' reads df22, so df16 is TotalFolders for FAT but
																' FragFolders for NTFS.
																If Request.Form("dfV") = "1" Then
																	'Fat
																	Sql = "INSERT INTO defragmentation (DriveID,ComputerID,Volumesize,ClusterSize,UsedSpace,FreeSpace,FreePercent,FileFrag,TotalFiles,AvgFileSize,TotalFragFiles,ExcessFileFrag,AvgFragFile,TotalFolders,FragFolders,ExcessFolderFrag,MFTSize,MFTrecords,MFTPercent,MFTFrag) VALUES (" & SqlNumber(Request.Form("dID")) & "," & CID & "," & SqlNumber(Request.Form("df0")) & "," & SqlNumber(Request.Form("df1")) & ", " & SqlNumber(Request.Form("df2")) & "," & SqlNumber(Request.Form("df3")) & "," & SqlNumber(Request.Form("df4")) & "," & SqlNumber(Request.Form("df5")) & ", " & SqlNumber(Request.Form("df6")) & ", " & SqlNumber(Request.Form("df7")) & "," & SqlNumber(Request.Form("df8")) & "," & SqlNumber(Request.Form("df9")) & "," & SqlNumber(Request.Form("df10")) & ", " & SqlNumber(Request.Form("df16")) & ", " & SqlNumber(Request.Form("df17")) & "," & SqlNumber(Request.Form("df18")) & ", " & SqlNumber(Request.Form("df19")) & "," & SqlNumber(Request.Form("df20")) & "," & SqlNumber(Request.Form("df21")) & "," & SqlNumber(Request.Form("df22")) & ");"
																Else
																	'NTFS
																	Sql = "INSERT INTO defragmentation (DriveID,ComputerID,Volumesize,ClusterSize,UsedSpace,FreeSpace,FreePercent,TotalFrag,FileFrag,FreeFrag,TotalFiles,AvgFileSize,TotalFragFiles,ExcessFileFrag,AvgFragFile,PageFileSize,PageFileFrag,TotalFolders,FragFolders,ExcessFolderFrag,MFTSize,MFTrecords,MFTPercent,MFTFrag) VALUES (" & SqlNumber(Request.Form("dID")) & "," & CID & "," & SqlNumber(Request.Form("df0")) & "," & SqlNumber(Request.Form("df1")) & ", " & SqlNumber(Request.Form("df2")) & "," & SqlNumber(Request.Form("df3")) & "," & SqlNumber(Request.Form("df4")) & "," & SqlNumber(Request.Form("df5")) & ", " & SqlNumber(Request.Form("df6")) & ", " & SqlNumber(Request.Form("df7")) & "," & SqlNumber(Request.Form("df8")) & "," & SqlNumber(Request.Form("df9")) & "," & SqlNumber(Request.Form("df10")) & "," & SqlNumber(Request.Form("df11")) & ", " & SqlNumber(Request.Form("df12")) & "," & SqlNumber(Request.Form("df13")) & "," & SqlNumber(Request.Form("df14")) & "," & SqlNumber(Request.Form("df15")) & ", " & SqlNumber(Request.Form("df16")) & ", " & SqlNumber(Request.Form("df17")) & "," & SqlNumber(Request.Form("df18")) & ", " & SqlNumber(Request.Form("df19")) & "," & SqlNumber(Request.Form("df20")) & "," & SqlNumber(Request.Form("df21")) & ");"
																End If
																ExecuteSQL(Sql, DBConn)
															End If
														Catch ex As Exception
															LogEvent("Defrag " & ex.Message & " - " & Sql)
														End Try
												End Select
											Catch ex As Exception
												LogEvent("Inventory " & ex.Source & " " & ex.Message)
											End Try
										' Replies with ten integers joined by colons: the schedule
										' and its nine task flags. They are found through the
										' computer's location. If no row matches, nothing is
										' written before the separator.
										Case 4
											'Schedule
											Try
												DBCommand = New MySqlCommand("Select schedule.Schedule,SystemInv,DriveInv,ProcessInv,SpywareScan,SoftwareInv,EventScan,PrinterScan,Propagate,NetAnalisys FROM schedule,locations,computers Where locations.locationid=computers.locationid and locations.Schedule=schedule.ScheduleID and computers.computerID=" & CID, DBConn)
												DBR = DBCommand.ExecuteReader
												If DBR.Read Then
													Response.Write(DBR.GetInt16(0) & ":" & DBR.GetInt16(1) & ":" & DBR.GetInt16(2) & ":" & DBR.GetInt16(3) & ":" & DBR.GetInt16(4) & ":" & DBR.GetInt16(5) & ":" & DBR.GetInt16(6) & ":" & DBR.GetInt16(7) & ":" & DBR.GetInt16(8) & ":" & DBR.GetInt16(9))
												End If
											Catch ex As Exception
												LogEvent("Get Schedule " & ex.Source & " " & ex.Message)
											End Try
											DBR.Close()
											DBCommand.Dispose()
										Case 5
											Try
												' If AN is an agent assigned to this computer, an
												' alert row is stored. Otherwise command 85 is
												' queued for this computer with AN as its parameter.
												If CInt(GetSQL("Select Count(*) from Agents where AgentID=" & SqlNumber(Request.Form("AN")) & " AND Computerid=" & CID, DBConn)) > 0 Then
													Sql = "Insert Into agentalerts (AgentID,Failed,FailCount,Data) Values(" & SqlNumber(Request.Form("AN")) & "," & SqlNumber(Request.Form("af")) & "," & SqlNumber(Request.Form("afc")) & "," & CheckString(Request.Form("ao"), ");", True)
												Else
													Sql = "Insert Into Commands (Command,fasttalk,computerid,parameters) Values(85,True," & CID & "," & SqlNumber(Request.Form("AN")) & ");"
												End If
												ExecuteSQL(Sql, DBConn)

											Catch ex As Exception
												LogEvent("New Alert  " & ex.Message & " - " & Sql)
											End Try
										' Sends three lists separated by semicolons, each record
										' ending in "|" with its fields joined by ":". Text fields
										' are URL-encoded so separators inside them survive, for
										' example "C:\x" is sent as "C%3a%5cx". The whole string
										' is compressed.
										Case 6
											Dim strSend As String = ""
											Try
												DBCommand = New MySqlCommand("Select AutoDefID,LType,Location,RemoveMethod From autostartupdefs", DBConn)
												DBR = DBCommand.ExecuteReader
												While DBR.Read
													strSend &= DBR.GetInt16(0) & ":" & DBR.GetInt16(1) & ":" & Server.UrlEncode(DBR.GetString(2)) & ":" & DBR.GetInt16(3) & "|"
												End While
												DBR.Close()
												DBCommand.Dispose()
												strSend &= ";"
												DBCommand = New MySqlCommand("Select VScanID,DefLocation,DefFilename,ProgLocation,AutoProtect From virusscanners", DBConn)
												DBR = DBCommand.ExecuteReader
												While DBR.Read
													strSend &= DBR.GetInt16(0) & ":" & Server.UrlEncode(DBR.GetString(1)) & ":" & Server.UrlEncode(DBR.GetString(2)) & ":" & Server.UrlEncode(DBR.GetString(3)) & ":" & Server.UrlEncode(DBR.GetString(4)) & "|"
												End While
												DBR.Close()
												DBCommand.Dispose()
												strSend &= ";"
												DBCommand = New MySqlCommand("Select ID,Path,SubDir,Keep,`Match` From DiskCleanUp", DBConn)
												DBR = DBCommand.ExecuteReader
												While DBR.Read
													strSend &= DBR.GetInt16(0) & ":" & Server.UrlEncode(DBR.GetString(1)) & ":" & DBR.GetInt32(2) & ":" & DBR.GetInt16(3) & ":" & Server.UrlEncode(DBR.GetString(4)) & "|"
												End While
											Catch ex As Exception
												LogEvent("Get Config " & ex.Source & " " & ex.Message & " - " & strSend)
											End Try
											DBR.Close()
											DBCommand.Dispose()
											Response.Write(Compress(strSend))
										Case 10
											Try
												If Request.Form("rt") <> "" Then
													' rt is split on commas: [0] a number for
													' CreateTicket, [1] the location, optionally
													' followed by ";queue", [2] the subject, [3] the
													' body. Fewer than four parts throws and is logged.
													' Text after a fourth comma is not used.
													Dim strTicketInfo As String() = Request.Form("rt").Split(",")
													Dim strLocation As String = ""
													Dim strQueue As String = ""
													' Everything after the first semicolon is the queue,
													' so "Main;A;B" gives location "Main" and queue
													' "A;B". A semicolon at position 0 does not count,
													' so the whole part becomes the location.
													If strTicketInfo(1).IndexOf(";") > 0 Then
														Dim strSplit As String() = strTicketInfo(1).Split(";")
														strLocation = strSplit(0)
														strQueue = strTicketInfo(1).Substring(strSplit(0).Length + 1)
													Else
														strLocation = strTicketInfo(1)
														strQueue = ""
													End If
													' The returned id is converted to Integer so the
													' first ticket item, the body plus a "Subject:"
													' line, attaches to it.
													Dim intTemp As String = CreateTicket(ClientId, CID, 0, strLocation, strQueue, strTicketInfo(2), CInt(strTicketInfo(0)), DBConn, 0, 0)
													CreateTicketItem(CInt(intTemp), 1, strTicketInfo(3) & vbCrLf & "Subject: " & strTicketInfo(2), "", 0, 0, 0, DBConn, Nothing, strTicketInfo(1), "", 1)
												End If
											Catch ex As Exception
												ltlog.LogEvent("Create Ticket  " & ex.Source & " " & ex.Message)
											End Try
									End Select
								Catch ex As Exception
									ltlog.LogEvent("Inventory " & ex.Source & " " & ex.Message)
								End Try
								strLog &= " GetCmds:"
								' This separator follows whatever the task wrote, even when the
								' task failed. The reply is: task output, "|||", compressed
								' commands, "|||", login result.
								Response.Write("|||")
								' A status heartbeat already sets LastContact, so only other tasks
								' update it here. A non-numeric CMD throws here and goes to the
								' "Main Error" handler, so no commands are sent.
								If CDbl(Request.Form("CMD")) > 1 Then
									'Login Success
									Sql = "Update computers SET LastContact=NOW() WHERE ComputerID=" & CID
									ExecuteSQL(Sql, DBConn)

								End If
								Dim strCommand As String = ""
								'Start Optimization 12-17-2005
								ExecuteSQL("Update commands Set Status=1 Where Status=0 and ComputerID=" & CID, DBConn)
								'end optimization
								Try
									DBCommand = New MySqlCommand("Select CmdID,Command,Parameters FROM commands WHERE Status=1 and ComputerID=" & CID, DBConn)
									DBR = DBCommand.ExecuteReader
									While DBR.Read
										' Each command is written as CmdID*!*Command*!*Parameters
										' followed by !|!. A read error is logged, and the part of
										' the list built so far is still sent.
										strCommand &= DBR.GetString(0) & "*!*" & DBR.GetString(1) & "*!*" & DBR.GetString(2) & "!|!"
										System.Threading.Thread.Sleep(0)
									End While
								Catch ex As Exception
									LogEvent("List Commands -" & ex.Source & " " & ex.Message & " - " & strCommand)
								End Try
								DBR.Close()
								DBCommand.Dispose()
								ExecuteSQL("Update commands Set Status=2 Where Status=1 and ComputerID=" & CID, DBConn)
								strLog &= " CMDS:" & strCommand
								Try
									If strCommand.Length > 0 Then
										' With no commands, nothing is written between the two
										' separators.
										Response.Write(Compress(strCommand))
									End If
								Catch
								End Try
								Response.Write("|||" & strLogin)
							ElseIf strLogin = "1" Then
								'Invalid password
								strLog = " Missing Account "
								ltlog.LogEvent("Failed Login From " & Request.ServerVariables("REMOTE_ADDR") & " " & strLog)
								' Unknown account: both command slots hold the fixed 911911911
								' marker, followed by the server's major.minor version from
								' config.
								Response.Write("911911911|||911911911|||" & GetSQL("Select CONCAT(CONVERT(MajorVersion USING latin1),'.',CONVERT(MinorVersion USING latin1)) FROM config", DBConn))
							Else
								strLog = " Failed Request "
								ltlog.LogEvent("Failed Request " & Request.ServerVariables("REMOTE_ADDR") & " " & strLog)
								' Other short login results leave the first two slots empty and
								' end with the server version.
								Response.Write("||||||" & GetSQL("Select CONCAT(CONVERT(MajorVersion USING latin1),'.',CONVERT(MinorVersion USING latin1)) FROM config", DBConn))
							End If
						ElseIf CID = 0 Then
							'New User Request
							LogEvent("SettingUp New Account for " & Request.Form("NAME"))
							' During registration, p is decrypted with the system password from
							' config rather than with a value of the computer's own.
							Dim SSQL As String = GetSQL("Select SystemPassword FROM config", DBConn)
							Dim umngr As New cSecurity(SSQL)
							' The license signature is checked only once more than five computers
							' exist. A bad signature ends registration through the "Main Error"
							' handler.
							If CInt(GetSQL("Select count(*) FROM computers", DBConn)) > 5 Then
								Dim strLicense As String = GetSQL("Select License FROM config", DBConn)
								If RSAc.VerifySignature(strLicense) = False Then
									LogEvent("License Bad " & strLicense)
									Throw New Exception("License Bad")
								End If
							End If
							' The decrypted p must equal the field-name digest computed above. Any
							' decryption failure is also reported as "Bad Password".
							Try
								If umngr.psDecrypt(strPW) <> Password Then
									LogEvent("Password Bad")
									Throw New Exception("Bad Password")
								End If
							Catch
								Throw New Exception("Bad Password")
							End Try

							' Registration needs both USER and NAME. Without them the request gets
							' an empty reply.
							If Not Request.Form("USER") Is Nothing And Not Request.Form("NAME") Is Nothing Then
								ClientId = -9999
								' A lookup result of -9999 means the location was not found, and
								' LocID 0 never looks one up. Both fall back to the location the
								' query orders by LocationID, along with its client.
								If LocID > 0 Then ClientId = GetSQL("Select ClientID from locations WHERE LocationID=" & LocID, DBConn)
								If ClientId = -9999 Then
									LocID = GetSQL("Select LocationID from locations Order by LocationID", DBConn)
									ClientId = GetSQL("Select ClientID from locations WHERE LocationID=" & LocID, DBConn)
								End If
								' The new 16-character password is stored on the computer row. The
								' client receives it encrypted with the system password, together
								' with the new ComputerID returned by ExecuteSQLL.
								Dim newpassword As String = GeneratePassword(16)
								Sql = "INSERT INTO computers (ClientID,LocationID,Name,Username,Password,LastContact) Values(" & ClientId & "," & LocID & "," & CheckString(Request.Form("NAME"), ",", True) & CheckString(Request.Form("USER"), ",", True) & CheckString(newpassword, ",", True) & "NOW());"
								CID = ExecuteSQLL(Sql, DBConn)
								LogEvent("New User: " & CID)
								ExecuteSQL("Insert Into Logs (ComputerID) Values(" & CID & ");", DBConn)
								' Reply format: ID:<ComputerID>:CID:<ClientID>:PASS:<encrypted
								' password>:|:|. A Logs row is seeded beforehand for the new
								' computer.
								Response.Write("ID:" & CID & ":CID:" & ClientId & ":PASS:" & umngr.psEncrypt(newpassword) & ":|:|")
							End If
						End If
					Catch ex As Exception
						' Any failure in login or registration is logged with the caller address.
						' The client still receives the server version so it can tell which server
						' it reached.
						LogEvent("Main Error: " & ex.Message & " - " & strLog & " - " & Request.ServerVariables("REMOTE_ADDR"))
						LogEvent(ex.StackTrace)
						'Get Version for a login...
						Response.Write("||||||" & GetSQL("Select CONCAT(CONVERT(MajorVersion USING latin1),'.',CONVERT(MinorVersion USING latin1)) FROM config", DBConn))
					End Try
				End If
			Else
				LogEvent("I Error " & Request.ServerVariables("QUERY_STRING") & " " & Request.UserHostAddress)
			End If
		Catch ex As Exception
			' Catches failures outside the login block, such as bad i, c or l conversions. Only
			' log entries result, and no reply text is written.
			LogEvent("ASP Error: " & ex.Message & " - " & strLog & " - " & Request.ServerVariables("REMOTE_ADDR"))
			LogEvent(ex.StackTrace)
		End Try
		' Close is inside Try because DBConn is Nothing on requests without an "i" field.
		Try
			DBConn.Close()
			DBConn.Dispose()
		Catch
		End Try
		DBConn = Nothing
		Response.Flush()
	End Sub

	''' <summary>
	''' Values are placed into SQL without quotes only when they pass this pattern: optionally
	''' signed integers, decimals, exponents such as 1e3, or true, false or null, with optional
	''' surrounding whitespace. "12.5" passes unchanged, and "5;x" becomes "0". Nothing and "" are
	''' returned as they came, so callers that must always produce a number write a literal 0 before
	''' the result.
	''' </summary>
	Private Function SqlNumber(ByVal value As String) As String
		'Only plain numbers and boolean or null literals are placed into SQL unquoted
		If value Is Nothing OrElse value = "" Then Return value
		If Regex.IsMatch(value, "^\s*([-+]?([0-9]+\.?[0-9]*|\.[0-9]+)([eE][-+]?[0-9]+)?|true|false|null)\s*$", RegexOptions.IgnoreCase) Then Return value
		Return "0"
	End Function

	''' <summary>
	''' Splits on commas and filters each part through SqlNumber. "3,,x" becomes "3,,0", because
	''' empty parts stay empty. Nothing is returned unchanged.
	''' </summary>
	Private Function SqlNumberList(ByVal value As String) As String
		If value Is Nothing Then Return value
		Dim strParts As String() = value.Split(","c)
		Dim intPart As Integer
		For intPart = 0 To strParts.Length - 1
			strParts(intPart) = SqlNumber(strParts(intPart))
		Next
		Return String.Join(",", strParts)
	End Function

End Class
