' Hosts a row-wrapped set of LTGauge controls held in the Sensors list, which is also the order
' used for layout and for saving. Load deserializes gauges one after another from a per-user
' sensors.dat, or from a resource stream when that file is absent, and Closed writes them back in
' list order. PositionSensors lays gauges out left to right in 75-pixel rows, and Resize snaps the
' form to whole cells before calling it. The context-menu handler adds, removes, edits and docks
' gauges, restarting gauge threads through StartSensors. Dragging a gauge shows a bitmap copy of
' it in Outline that MouseMove follows, and on MouseUp FindSensor maps the drop point to an index
' that SwapSensors exchanges with the dragged gauge.
Option Explicit On

Imports System
Imports System.IO
Imports System.Collections
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Image
Imports System.Windows
Imports System.Windows.Forms

Public Class frmStatus
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set on a left press over a gauge and cleared on mouse up; MouseMove moves Outline only while
    ''' it is True.
    ''' </summary>
    Dim DisplayMoveSensorBox As Boolean = False
    ''' <summary>
    ''' The press point inside the gauge, subtracted in MouseMove so the outline keeps the same
    ''' offset under the cursor as the original press.
    ''' </summary>
    Dim MoveSensorX As Integer = 0
    Dim MoveSensorY As Integer = 0
    ''' <summary>
    ''' Index in Sensors of the gauge being dragged, written by SensorMouseDown and read by
    ''' SensorMouseUp as the first index of the swap.
    ''' </summary>
    Dim SensorHold As Integer
#Region "Windows Form Designer generated code"

    ''' <summary>
    ''' The same gauge objects are also in Controls, so every add or remove here is paired with one
    ''' on Controls.
    ''' </summary>
    Public Sensors As ArrayList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As Stream
        Dim l As Integer
        ' Restores the saved bounds first; the Height and Width set below after a successful load
        ' then override that size.
        Settings.getObjectBounds(Me)
        Sensors = New ArrayList
        Try
            Dim bf As BinaryFormatter = New BinaryFormatter
            ' The saved file lives in the parent folder of LocalUserAppDataPath, the same path
            ' Closed writes and the Catch deletes.
            If File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(Application.LocalUserAppDataPath), "sensors.dat")) = True Then
                s = New FileStream(IO.Path.Combine(IO.Path.GetDirectoryName(Application.LocalUserAppDataPath), "sensors.dat"), FileMode.Open)
            Else
                s = GetRStream("dash.dat")
            End If
            Dim temp As LTGauge
            ' The stream carries no count, so gauges are read until its end; an object that is not
            ' an LTGauge makes the cast throw into the Catch.
            Do While s.Position < s.Length
                temp = CType(bf.Deserialize(s), LTGauge)
                ' Loaded gauges get the same menu and mouse handlers as in AddSensor, so dragging
                ' and menu actions work the same for both.
                temp.ContextMenu = SensorMenu
                AddHandler temp.MouseDown, AddressOf SensorMouseDown
                AddHandler temp.MouseUp, AddressOf SensorMouseUp
                AddHandler temp.MouseMove, AddressOf Form1_MouseMove
                Me.Controls.Add(temp)
                Sensors.Add(temp)
                ' Running total of gauge widths, used only for the initial form size.
                l = l + temp.Width
            Loop
            s.Close()
            s = Nothing
            ' Rows are counted per 600 pixels of total gauge width, a started row being a row. For
            ' example, gauges totalling 900 give a height of 2*75+27 = 177 and a width of 600+7 =
            ' 607; none give one empty row a gauge wide. Both are then snapped again by Form1_Resize.
            Me.Height = (l \ 600 + 1) * 75 + 27
            ' The width is held between 75 and 600, so for example 900 total gives 607 and a
            ' single 50-wide gauge gives 82.
            Me.Width = Math.Min(600, Math.Max(75, l)) + 7
        Catch
            ' On any failure every gauge read so far is dropped and the saved file deleted, so the
            ' next load falls back to the resource stream.
            If s IsNot Nothing Then s.Close()
            Sensors.Clear()
            Me.Controls.Clear()
            Try
                Kill(IO.Path.Combine(IO.Path.GetDirectoryName(Application.LocalUserAppDataPath), "sensors.dat"))
            Catch
                'Silence
            End Try
        End Try
        ' Runs after both outcomes; with an empty list it places nothing.
        PositionSensors()
    End Sub

    Private Sub Form1_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Settings.setObjectBounds(Me)
        ' With no gauges nothing is written and any existing file is left as it is.
        If Sensors.Count > 0 Then
            Dim bf As BinaryFormatter, s As FileStream
            Try
                bf = New BinaryFormatter
            Catch
                Exit Sub
            End Try
            ' FileMode.Create truncates, so the file holds exactly the gauges written below, in
            ' list order, which Load reads back in the same order.
            s = New FileStream(IO.Path.Combine(IO.Path.GetDirectoryName(Application.LocalUserAppDataPath), "sensors.dat"), FileMode.Create)
            For Each temp As LTGauge In Sensors
                ' Each gauge's thread is stopped before it is serialized; a gauge that fails to
                ' serialize is skipped but still disposed.
                temp.StopThread()
                Try
                    bf.Serialize(CType(s, Stream), CObj(temp))
                Catch
                    'Silence
                End Try
                temp.Dispose()
            Next
            s.Close()
            s = Nothing
        End If
    End Sub

    Private mSnapping As Boolean
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Setting Width and Height here raises Resize again; the size set is not always the size
        ' kept (a maximized or clipped child window), so that inner Resize does not snap again.
        ' For example, a width of 250 becomes 3*75+7 = 232, and a height of 200 becomes
        ' (175\75)*75+27 = 177.
        If mSnapping Then Exit Sub
        mSnapping = True
        Me.Width = (Me.Width \ 75) * 75 + 7
        Me.Height = ((Me.Height - 25) \ 75) * 75 + 27
        mSnapping = False
        ' Layout follows every snapped size, so gauges re-wrap to the new width.
        PositionSensors()
    End Sub

    Public Sub StartSensors()
        Try
            For Z As Integer = 0 To Sensors.Count - 1
                With CType(Sensors(Z), LTGauge)
                    ' Only gauges that are not running and have at least one non-empty query are
                    ' started, so calling this again after an add or edit does not restart running
                    ' ones.
                    If Not (.ISRunning) AndAlso ((.DataXSQL <> "") Or (.DataYSQL <> "")) Then
                        .StartThread()
                    End If
                End With
            Next
        Catch
            'Silence is golden
        End Try
    End Sub

    Public Sub StopSensors()
        Try
            For Z As Integer = 0 To Sensors.Count - 1
                With CType(Sensors(Z), LTGauge)
                    ' Only running gauges are stopped, so calling this twice is harmless.
                    If .ISRunning Then
                        .StopThread()
                    End If
                End With
            Next
        Catch
            'Silence is golden
        End Try
    End Sub

    Private Sub PositionSensors()
        Dim x, y As Integer
        Try
            Dim l As Integer = Sensors.Count
            Dim temp As LTGauge
            For Z As Integer = 0 To Sensors.Count - 1
                temp = CType(Sensors(Z), LTGauge)
                ' A gauge moves to a new 75-pixel row when it would cross Width; for example, at
                ' Width 307 with 75-wide gauges x runs 0, 75, 150, 225, then 300+75 > 307 wraps to
                ' y = 75.
                If x >= Me.Width OrElse x + temp.Width > Me.Width Then
                    x = 0
                    y = y + 75
                End If
                temp.Location = New Point(x, y)
                x = x + temp.Width
            Next
        Catch
            'Silence is golden
        End Try
    End Sub

    Private Sub SwapSensors(ByVal X As Integer, ByVal Y As Integer)
        Dim tempsensor As LTGauge
        ' A drop that hits no gauge gives -1 from FindSensor and leaves the order unchanged; only
        ' the list changes here, and the caller re-lays out afterward.
        If Y < 0 Then Exit Sub
        tempsensor = CType(Sensors(X), LTGauge)
        Sensors(X) = Sensors(Y)
        Sensors(Y) = tempsensor
    End Sub

    ''' <summary>
    ''' This follows the same row wrapping as PositionSensors, but against Width - 7. It returns -1
    ''' when no gauge contains the point or when an error occurs. Edges are excluded because the
    ''' comparisons are strict.
    ''' </summary>
    Private Function FindSensor(ByVal x As Integer, ByVal y As Integer) As Integer
        Dim temp As Integer = -1
        Dim xp, yp As Integer
        Try
            Dim c As Integer
            Dim temp2 As LTGauge
            ' The incoming y is shifted up by 64 before it is compared with rows that start at 0.
            y = y - 64
            c = Sensors.Count
            For Z As Integer = 0 To Sensors.Count - 1
                temp2 = CType(Sensors(Z), LTGauge)
                If xp >= Me.Width - 7 OrElse xp + temp2.Width > Me.Width - 7 Then
                    xp = 0
                    yp = yp + 75
                End If
                ' A hit needs the point strictly inside the gauge's width and its 75-pixel row;
                ' Exit Try leaves the loop with that index kept.
                If xp < x And xp + temp2.Width > x And yp < y And yp + 75 > y Then
                    temp = Z
                    Exit Try
                End If
                If xp >= Me.Width - 7 OrElse xp + temp2.Width > Me.Width - 7 Then
                    xp = 0
                    yp = yp + 75
                End If
                xp = xp + temp2.Width
            Next
        Catch
            'Silence is golden
        End Try
        Return temp
    End Function

    Private Sub AddSensor()
        Dim dlg As New frmSensorProp
        dlg.oData.BringToFront()
        ' The dialog opens with its wizard box checked, unlike the Properties path, which leaves
        ' it as it is.
        dlg.chkWizard.Checked = True
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Combo indexes are stored as 1-based values (Properties subtracts 1 again), and the
            ' interval is entered in minutes but kept in milliseconds, so 5 becomes 300000; CInt
            ' throws on non-numeric interval text.
            Dim temp As New LTGauge(1, 1, dlg.cbxType.SelectedIndex + 1, dlg.cbxMode.SelectedIndex + 1, dlg.theader.Text, dlg.tfooter.Text, dlg.txfp.Text, dlg.txmfp.Text, dlg.tyfp.Text, dlg.tymfp.Text, dlg.tAlarm.Text, dlg.chkShowAlarm.Checked, dlg.chkAlarmEnabled.Checked, dlg.cbxAlarmAction.SelectedIndex + 1, dlg.tAlarmString.Text, dlg.tScaleDiv.Text, dlg.tScaleInd.Text, CInt(dlg.tInterval.Text) * 60000, dlg.chkDiff.Checked, dlg.txsql.Text, dlg.tysql.Text, dlg.lblAlarmColor.FillColor, dlg.lblXColor.FillColor, dlg.lblYColor.FillColor)
            temp.ContextMenu = SensorMenu
            AddHandler temp.MouseDown, AddressOf SensorMouseDown
            AddHandler temp.MouseUp, AddressOf SensorMouseUp
            AddHandler temp.MouseMove, AddressOf Form1_MouseMove
            Me.Controls.Add(temp)
            Sensors.Add(temp)
            ' A new gauge is appended, so it is placed after every existing one and starts at once
            ' through StartSensors.
            PositionSensors()
            StartSensors()
        End If
        ' The dialog is disposed whether it ended with OK or not.
        dlg.Dispose()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click, MenuItem2.Click, MenuItem4.Click, MenuItem5.Click, MenuItem6.Click, MenuItem9.Click, MenuItem10.Click, MenuItem11.Click, MenuItem12.Click, MenuItem13.Click, MenuItem15.Click
        Dim smenu As MenuItem = CType(sender, MenuItem)
        ' Dispatch is by menu caption, so a caption that changes no longer matches its Case.
        Select Case smenu.Text
            Case "Add Sensor"
                AddSensor()
            Case "Remove Sensor"
                ' SourceControl is the control the context menu was opened on; gauge actions do
                ' nothing when it is the form itself.
                If TypeOf smenu.GetContextMenu.SourceControl Is LTGauge Then
                    Dim temp As LTGauge = CType(smenu.GetContextMenu.SourceControl, LTGauge)
                    ' The thread is stopped before the gauge leaves the list and Controls and is
                    ' disposed, then the remaining gauges close the gap.
                    temp.StopThread()
                    Sensors.Remove(temp)
                    Controls.Remove(temp)
                    temp.Dispose()
                    PositionSensors()
                End If
            Case "Wide"
                If TypeOf smenu.GetContextMenu.SourceControl Is LTGauge Then
                    Dim temp As LTGauge = CType(smenu.GetContextMenu.SourceControl, LTGauge)
                    ' A mode change can change the gauge's width, so the layout is redone.
                    temp.Mode = LTGauge.Modes.Wide
                    PositionSensors()
                End If
            Case "Normal"
                If TypeOf smenu.GetContextMenu.SourceControl Is LTGauge Then
                    Dim temp As LTGauge = CType(smenu.GetContextMenu.SourceControl, LTGauge)
                    temp.Mode = LTGauge.Modes.Normal
                    PositionSensors()
                End If
            Case "Properties"
                If TypeOf smenu.GetContextMenu.SourceControl Is LTGauge Then
                    Dim temp As LTGauge = CType(smenu.GetContextMenu.SourceControl, LTGauge)
                    ' The thread stays stopped while the dialog is open and is restarted by
                    ' StartSensors below, whether the dialog returns OK or not.
                    temp.StopThread()
                    Dim pForm As New frmSensorProp
                    pForm.tAlarm.Text = temp.Alarm
                    pForm.tAlarmString.Text = temp.AlarmString
                    pForm.tfooter.Text = temp.Footer
                    pForm.theader.Text = temp.Title
                    ' Milliseconds are shown as whole minutes, so 90000 appears as 1 and is saved
                    ' back as 60000.
                    pForm.tInterval.Text = temp.UpdateInterval \ 60000
                    pForm.tScaleDiv.Text = temp.ScaleDivisor
                    pForm.tScaleInd.Text = temp.ScaleIndicator
                    pForm.txfp.Text = temp.XFieldPos
                    pForm.tyfp.Text = temp.YFieldPos
                    pForm.txmfp.Text = temp.XMaxFieldPos
                    pForm.tymfp.Text = temp.YMaxFieldPos
                    pForm.txsql.Text = temp.DataXSQL
                    pForm.tysql.Text = temp.DataYSQL
                    ' Stored values are 1-based; Max turns a stored 0 into the first item instead
                    ' of an invalid index.
                    pForm.cbxAlarmAction.SelectedIndex = Math.Max(CInt(temp.AlarmAction) - 1, 0)
                    pForm.cbxType.SelectedIndex = Math.Max(CInt(temp.Type) - 1, 0)
                    pForm.cbxMode.SelectedIndex = Math.Max(CInt(temp.Mode) - 1, 0)
                    pForm.chkShowAlarm.Checked = temp.ShowAlarm
                    pForm.chkAlarmEnabled.Checked = temp.AlarmEnabled
                    pForm.chkDiff.Checked = temp.Differental
                    pForm.lblAlarmColor.FillColor = temp.SensorAlarmColor
                    pForm.lblXColor.FillColor = temp.SensorXColor
                    pForm.lblYColor.FillColor = temp.SensorYColor
                    If pForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        ' CInt throws on non-numeric alarm or interval text, leaving the gauge
                        ' partly updated.
                        temp.Alarm = CInt(pForm.tAlarm.Text)
                        temp.AlarmString = pForm.tAlarmString.Text
                        temp.Footer = pForm.tfooter.Text
                        temp.Title = pForm.theader.Text
                        temp.UpdateInterval = CInt(pForm.tInterval.Text) * 60000
                        temp.ScaleIndicator = pForm.tScaleInd.Text
                        temp.ScaleDivisor = pForm.tScaleDiv.Text
                        temp.XFieldPos = pForm.txfp.Text
                        temp.YFieldPos = pForm.tyfp.Text
                        temp.XMaxFieldPos = pForm.txmfp.Text
                        temp.YMaxFieldPos = pForm.tymfp.Text
                        temp.DataXSQL = pForm.txsql.Text
                        temp.DataYSQL = pForm.tysql.Text
                        temp.AlarmAction = pForm.cbxAlarmAction.SelectedIndex + 1
                        temp.Type = pForm.cbxType.SelectedIndex + 1
                        temp.Mode = pForm.cbxMode.SelectedIndex + 1
                        temp.ShowAlarm = pForm.chkShowAlarm.Checked
                        temp.AlarmEnabled = pForm.chkAlarmEnabled.Checked
                        temp.Differental = pForm.chkDiff.Checked
                        temp.SensorAlarmColor = pForm.lblAlarmColor.FillColor
                        temp.SensorXColor = pForm.lblXColor.FillColor
                        temp.SensorYColor = pForm.lblYColor.FillColor
                        PositionSensors()
                    End If
                    StartSensors()
                    pForm.Dispose()
                End If
            Case "None"
                Me.Dock = DockStyle.None
            Case "Top"
                Me.Dock = DockStyle.Top
            Case "Bottom"
                Me.Dock = DockStyle.Bottom
            Case "Left"
                Me.Dock = DockStyle.Left
            Case "Right"
                Me.Dock = DockStyle.Right
            Case "Dock MDI"
                ' Toggles between a child of the main form and a free window, with the check mark
                ' mirroring the current state.
                If MdiParent Is Nothing Then
                    MdiParent = objFrmMain
                    smenu.Checked = True
                Else
                    MdiParent = Nothing
                    smenu.Checked = False
                End If
        End Select
    End Sub

    Private Sub SensorMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Select Case e.Button
            Case MouseButtons.Left
                Dim temp As LTGauge = CType(sender, LTGauge)
                Dim iw As Integer = temp.Width
                Dim ih As Integer = temp.Height
                ' Copies the gauge's on-screen pixels through GDI: a window DC, a compatible
                ' memory DC and bitmap, a blit, then the old bitmap is restored before the memory
                ' DC is deleted and the window DC released.
                Dim sDC As IntPtr = LibWrap.GetWindowDC(temp.Handle)
                Dim hDC As IntPtr = LibWrap.CreateCompatibleDC(sDC)
                Dim hBmp As IntPtr = LibWrap.CreateCompatibleBitmap(sDC, iw, ih)
                Dim hBmpOld As IntPtr = LibWrap.SelectObject(hDC, hBmp)
                LibWrap.BitBlt(hDC, 0, 0, iw, ih, sDC, 0, 0, 13369376)
                LibWrap.SelectObject(hDC, hBmpOld)
                LibWrap.DeleteDC(hDC)
                LibWrap.ReleaseDC(temp.Handle, sDC)
                ' FromHbitmap makes a managed bitmap, so the GDI bitmap can be deleted right
                ' after.
                Dim tbMap As Image = Bitmap.FromHbitmap(hBmp)
                LibWrap.DeleteObject(hBmp)
                Outline.Height = ih
                Outline.Width = iw
                ' The previous drag image is disposed before it is replaced, so repeated drags do
                ' not pile up images.
                If Not Outline.Image Is Nothing Then Outline.Image.Dispose()
                Outline.Image = tbMap
                DisplayMoveSensorBox = True
                MoveSensorX = e.X
                MoveSensorY = e.Y
                ' The dragged gauge is found by its current list position, which SensorMouseUp
                ' swaps with the drop target.
                SensorHold = Sensors.IndexOf(temp)
                Outline.Visible = True
                Outline.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Also handles Outline.MouseUp, since the release can land on the outline picture that sits
    ''' over the gauges.
    ''' </summary>
    Private Sub SensorMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Outline.MouseUp
        Select Case e.Button
            Case MouseButtons.Left
                Dim temp As Control = CType(sender, Control)
                If MdiParent Is Nothing Then
                    ' FindSensor takes off the 64 pixels of the title bars in MDI mode, so the
                    ' floating form passes its client point plus 64.
                    SwapSensors(SensorHold, FindSensor(PointToClient(MousePosition).X, PointToClient(MousePosition).Y + 64))
                Else
                    ' In MDI mode the screen point is turned into a form point by subtracting the
                    ' form's and main window's positions, the tree panel width and the task bar
                    ' and tool bar heights when visible.
                    SwapSensors(SensorHold, FindSensor(MousePosition.X - (temp.Parent.Left + MdiParent.Left + CInt(IIf(objFrmMain.pnlTree.Visible = True, objFrmMain.pnlTree.Width, 0))), MousePosition.Y - (temp.Parent.Top + MdiParent.Top + CInt(IIf(objFrmMain.pnlTaskBar.Visible = True, objFrmMain.pnlTaskBar.Height, 0)) + CInt(IIf(objFrmMain.barTools.Visible = True, objFrmMain.barTools.Height, 0)))))
                End If
                ' The outline is hidden and sent back before re-layout, so gauges show in their
                ' swapped order.
                DisplayMoveSensorBox = False
                Outline.Visible = False
                Outline.SendToBack()
                PositionSensors()
        End Select
    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' The outline is placed at the cursor's screen position minus the press offset and the
        ' window's position, so it follows the cursor as one piece with the original press point.
        If DisplayMoveSensorBox = True Then
            If MdiParent Is Nothing Then
                ' The sender is either a gauge, through the handler added at load or add, or the
                ' form itself; a gauge uses its parent's position, the form its own.
                If TypeOf sender Is LTGauge Then
                    Dim temp As LTGauge = CType(sender, LTGauge)
                    Outline.Location = New Point(MousePosition.X - (MoveSensorX + temp.Parent.Left + 4), MousePosition.Y - (MoveSensorY + temp.Parent.Top + 23))
                ElseIf TypeOf sender Is frmStatus Then
                    Dim temp As frmStatus = CType(sender, frmStatus)
                    Outline.Location = New Point(MousePosition.X - (MoveSensorX + temp.Left + 4), MousePosition.Y - (MoveSensorY + temp.Top + 23))
                End If
            Else
                If TypeOf sender Is LTGauge Then
                    Dim temp As LTGauge = CType(sender, LTGauge)
                    ' The MDI case also subtracts the main window position and the visible tree
                    ' panel, task bar and tool bar sizes, the same terms SensorMouseUp uses.
                    Outline.Location = New Point(MousePosition.X - (MoveSensorX + temp.Parent.Left + temp.ParentForm.MdiParent.Left + 13 + CInt(IIf(objFrmMain.pnlTree.Visible = True, objFrmMain.pnlTree.Width, 0))), MousePosition.Y - (MoveSensorY + temp.Parent.Top + temp.ParentForm.MdiParent.Top + 64 + CInt(IIf(objFrmMain.pnlTaskBar.Visible = True, objFrmMain.pnlTaskBar.Height, 0)) + CInt(IIf(objFrmMain.barTools.Visible = True, objFrmMain.barTools.Height, 0))))
                ElseIf TypeOf sender Is frmStatus Then
                    Dim temp As frmStatus = CType(sender, frmStatus)
                    Outline.Location = New Point(MousePosition.X - (temp.Left + MoveSensorX + temp.MdiParent.Left + 13 + CInt(IIf(objFrmMain.pnlTree.Visible = True, objFrmMain.pnlTree.Width, 0))), MousePosition.Y - (MoveSensorY + temp.Top + temp.MdiParent.Top + 64 + CInt(IIf(objFrmMain.pnlTaskBar.Visible = True, objFrmMain.pnlTaskBar.Height, 0)) + CInt(IIf(objFrmMain.barTools.Visible = True, objFrmMain.barTools.Height, 0))))
                End If
            End If
        End If
    End Sub

#End Region

End Class
