''' <summary>
''' Shows one tip, chosen at random from a list filled when the form opens. On load, getTips fills
''' the shared m_Tips list, then one random tip is shown. Tips come from a branding file under the
''' LTShare path, one tip per line, or from built-in tips when no usable file is set. The Next
''' button draws another tip from the same list, and the checkbox writes the ShowTips choice through
''' RegTech. Closing the form closes objDB.
''' </summary>
Public Class frmTips
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"
    Private objDB As New db
    ''' <summary>
    ''' Holds tip strings, filled once by getTips on load and read by each getRandomTip call.
    ''' </summary>
    Dim m_Tips As New ArrayList
#End Region

    Private Sub frmTips_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getTips()
        txtOutput.Text = getRandomTip()
    End Sub

    Private Sub frmTips_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        objDB.Close()
    End Sub

    Private Sub getTips()
        'Drop the tips file into <LTShare>\WksInstall\Branding\
        'Tips file format : 1 Tip per line.
        'Support for custom tips
        If CStr(Settings.Branding(brndTipFile)).Length > 1 Then
            ' The name must be longer than one character. If it is shorter or the file is missing,
            ' control falls through to the built-in tips.
            If System.IO.File.Exists(g_LTConfig("LTShare").ToString & "\WksInstall\Branding\" & CStr(Settings.Branding(brndTipFile))) Then
                Dim sr As New System.IO.StreamReader(g_LTConfig("LTShare").ToString & "\WksInstall\Branding\" & CStr(Settings.Branding(brndTipFile)))
                Dim l As String = sr.ReadLine
                ' ReadLine returns Nothing only at end of file, so every line, blank ones
                ' included, becomes a tip.
                While Not l Is Nothing
                    m_Tips.Add(l)
                    l = sr.ReadLine
                End While
                sr.Close()
                ' Leaving here means a custom file replaces the built-in tips rather than adding
                ' to them, and an empty file leaves the list empty.
                Exit Sub
            End If
        End If
        m_Tips.Add("The Golden color computer under Clients in the Navigation Panel " & _
                "is the Top PC in order of BITS/CPU/CACHE.")
        m_Tips.Add("The Brown color computer under Clients in the Navigation Panel " & _
                "is the Worst PC in order of BITS/CPU/CACHE.")
        m_Tips.Add("The EvvaLin symbol on the computer icon under Clients in the Navigation Panel " & _
                "denotes that the EvvaLin Tray is Running on that PC.")
        m_Tips.Add("If a computer name under Clients in the Navigation Panel is gray; it indicates " & _
            "that the PC is OFFLINE.")
        m_Tips.Add("The Tray needs to be running on the Remote PC for certain commands to work. " & _
            "Such as Logoff and Screenshot." & vbNewLine & _
            "These certain commands demand a user console that the service cannot provide.")
    End Sub

    Private Sub btnNextTip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNextTip.Click
        txtOutput.Text = getRandomTip()
    End Sub

    Private Function getRandomTip() As String
        Dim x As Integer
        ' An empty list, such as from an empty custom file, yields an empty string instead of an
        ' out-of-range index.
        If m_Tips.Count = 0 Then Return String.Empty
        Dim modrand As New Random(Now.Millisecond)
        ' The upper bound is exclusive, so with the five built-in tips x is 0 to 4.
        x = modrand.Next(0, m_Tips.Count)

        Return m_Tips.Item(x).ToString
    End Function

    Private Sub chkShowTips_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowTips.CheckedChanged
        Dim tipTrue As Boolean = True
        With CType(sender, CheckBox)
            Select Case .Checked
                Case False
                    RegTech.SetValue("ShowTips", False)
                ' tipTrue is True, so the two cases cover both checkbox states and the stored
                ' setting follows the box.
                Case tipTrue
                    RegTech.SetValue("ShowTips", True)
            End Select
        End With
    End Sub
End Class
