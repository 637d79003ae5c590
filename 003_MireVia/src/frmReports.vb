' Manages the list of report names held in the Reports table. On load, the names are read into
' both the combo box and the list box. Delete removes the row named in the combo box's text. Add
' copies a chosen .rpt file into the LTShare Reports folder and inserts its base name. Both
' actions then reload the lists. The form-level database object lives until the form closes, while
' each handler opens and closes its own.
Option Explicit On 

Imports System.IO

Partial Public Class frmReports

    ''' <summary>
    ''' The report name is stored before the designer code runs, and the form is attached as an MDI
    ''' child of the given parent.
    ''' </summary>
    Public Sub New(ByVal parent As Form, Optional ByVal reportName As String = "")

        MyBase.New()
        m_ReportName = reportName
        InitializeComponent()

        Me.MdiParent = parent


    End Sub

#Region "Variable Declarations"
    Private m_Report As Hashtable
    Private m_ReportName As String

    Private m_LastReportID As Integer
    Private m_LastReport As Integer
    Private objDB As New MireVia.db
    Private tTip As System.Windows.Forms.ToolTip

#End Region

#Region "SetToolTips"
    Private Sub refreshToolTips()
        With Me
            tTip = New System.Windows.Forms.ToolTip
            If CType(g_configWindows.Item("ShowToolTips"), Boolean) Then
                tTip.RemoveAll()
                tTip.SetToolTip(.cbxReportID, Justify("Click the color box to change the color of alerts, missing drives, etc.", 30))
                tTip.SetToolTip(.lstReportList, Justify("All unchecked windows will open in there own frame and not bound to the evvalin system.", 30))
                tTip.SetToolTip(.btnDelete, Justify("Uncheck this to disable the FastTalk warning displayed when opening computer windows.", 30))
                tTip.SetToolTip(.Button1, Justify("This will prompt you for crystal report file and will copy that file to LTShare\Reports, Don't bypass this step and just copy the report as it will not be installed.", 30))
            End If
        End With
    End Sub
#End Region
#Region "GUI Functions"

    Private Sub frmReports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings.getObjectBounds(Me)
        LoadReports()
    End Sub

    Private Sub LoadReports()
        Dim liReports As ArrayList
        ' The text is cleared along with the items so that a name left from before does not stay
        ' in the box that delete reads.
        cbxReportID.Text = ""
        cbxReportID.Items.Clear()
        liReports = objDB.GetValues("Select Name From Reports;")
        cbxReportID.Items.AddRange(liReports.ToArray())
        lstReportList.Items.Clear()
        lstReportList.Items.AddRange(liReports.ToArray())
    End Sub

    ''' <summary>
    ''' The form's database connection is closed and its bounds are saved before the open-window
    ''' tracker is told of the close.
    ''' </summary>
    Private Sub frmReports_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        objDB.Close()
        Settings.setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Answering No ends the handler. Otherwise only the table row is removed, and the .rpt
        ' file stays in the share.
        If MsgBox("Delete report " & cbxReportID.Text & "?" & vbCrLf & "You will have to manually delete the report from " & g_LTConfig.Item("LTShare").ToString & "\Reports\", MsgBoxStyle.YesNo, "Delete Report") = MsgBoxResult.No Then Exit Sub
        Dim objDB As New MireVia.db
        ' Backslashes and quotes are doubled inside the SQL literal, so O'Neil becomes O''Neil.
        objDB.SQLString = ("Delete From reports Where reports.name='" & cbxReportID.Text.Replace("\", "\\").Replace("'", "''") & "';")
        objDB.Execute(objDB.SQLString)
        objDB.Close()
        LoadReports()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sFile As String
        sFile = getFile("Reports (*.rpt)|*.rpt")
        If sFile.Length > 0 Then
            ' The copy happens only when no file of that name exists, but the row is inserted
            ' either way.
            If Not File.Exists(Path.Combine(g_LTConfig.Item("LTShare").ToString, "Reports", Path.GetFileName(sFile))) Then
                File.Copy(sFile, Path.Combine(g_LTConfig.Item("LTShare").ToString, "Reports", Path.GetFileName(sFile)))
            End If
            Dim objDB As New MireVia.db
            objDB.SQLString = "insert into reports (Name) "
            ' Only the base name is stored, so C:\x\Sales.rpt is saved as Sales.
            objDB.SQLString &= "values ('" & Path.GetFileNameWithoutExtension(sFile).Replace("\", "\\").Replace("'", "''") & "');"
            objDB.Execute(objDB.SQLString)
            objDB.Close()
            LoadReports()
            objFrmMain.refreshNodes()
        End If
    End Sub
#End Region

End Class
