' Shows a MySQL server's status in labels: the version once when the form loads, then ten global
' status counters re-read and redrawn on every Timer1 tick. The tick handler parses result rows
' into the shared Counters array, and all label text is computed from that array. The objdb object
' serves every query and is closed when the form closes.
Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Public Class frmServerStatus

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Variables"
    Dim objdb As New db
    ''' <summary>
    ''' Only slots 0 to 9 are used. Values persist between ticks, so a counter absent from one
    ''' result keeps its previous reading.
    ''' </summary>
    Dim Counters(30) As Long

#End Region

    Private Sub frmServerStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dr As MySqlDataReader
        dr = objdb.ExecuteReader("show global VARIABLES like 'version'")

        If dr.Read Then
            ' Column 0 holds the variable name and column 1 its value.
            lblVersion.Text = "Version: " + dr.GetString(1)

        End If
        dr.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim dr As MySqlDataReader


        dr = objdb.ExecuteReader("SHOW GLOBAL STATUS WHERE Variable_name IN('Uptime','Threads_running','Key_reads','Key_read_requests','Select_full_join','Threads_cached','Bytes_received','Bytes_sent','Max_used_connections','Threads_connected' );")


        Dim Key As String

        Try
        ' Rows come back as name/value pairs in no guaranteed order, so each one is matched by
        ' name.
        While dr.Read = True
            Key = dr.GetString(0)
            If Key = "Uptime" Then
                Counters(0) = dr.GetInt32(1)
            ElseIf Key = "Threads_running" Then
                Counters(1) = dr.GetInt32(1)
            ElseIf Key = "Threads_connected" Then
                Counters(2) = dr.GetInt32(1)
            ElseIf Key = "Max_used_connections" Then
                Counters(3) = dr.GetInt32(1)
            ElseIf Key = "Bytes_sent" Then
                Counters(4) = dr.GetInt64(1)
            ElseIf Key = "Bytes_received" Then
                Counters(5) = dr.GetInt64(1)
            ElseIf Key = "Threads_cached" Then
                Counters(6) = dr.GetInt32(1)
            ElseIf Key = "Select_full_join" Then
                Counters(7) = dr.GetInt32(1)
            ElseIf Key = "Key_reads" Then
                Counters(8) = dr.GetInt32(1)
            ElseIf Key = "Key_read_requests" Then
                Counters(9) = dr.GetInt32(1)
            End If
        End While
        Finally
        dr.Close()
        End Try

        With Me
            .lblQuerys.Text = "Full Joins: " & Counters(7)
            .lblConnections.Text = "Connections: " & Counters(2) & "/" & Counters(3)
            ' Miss rate is Key_reads*100/Key_read_requests, e.g. 5 and 200 give 2.5. The zero
            ' check avoids dividing by zero requests.
            .lblKeyReads.Text = "Key Reads: " & Counters(8) & " miss " & If(Counters(9) = 0, 0, Counters(8) * 100 / Counters(9)) & "%"
            .lblThreads.Text = "Threads Running: " & Counters(1) & "    Cached: " & Counters(6)
            ' The counter is in seconds, so 90061 formats as 1.01:01:01.
            .lbluptime.Text = "Uptime: " + New TimeSpan(0, 0, Counters(0)).ToString
            ' The rate divides total bytes by uptime, giving an average since server start rather
            ' than since the last tick.
            .lblSent.Text = "Data Sent: " + FormatNumber(Math.Round(Counters(4) / 1024 / 1024), 0) + "M  " + FormatNumber(Math.Round(Counters(4) / Counters(0), 0), 0) + "bps"
            .lblReceive.Text = "Data Received: " + FormatNumber(Math.Round(Counters(5) / 1024 / 1024), 0) + "M  " + FormatNumber(Math.Round(Counters(5) / Counters(0), 0), 0) + "bps"
        End With

    End Sub

    Private Sub frmServerStatus_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        objdb.Close()
    End Sub
End Class
