''' <summary>
''' Draws a randomized picture of a disk's layout as a grid of 2×2-pixel cells, using sizes and
''' fragmentation ratios given once to the constructor. DrawGraph turns each cluster count into a
''' share of the cells. For example, a 200×100 control has 5000 cells, and an MFT of 10% of the
''' drive gets 500 yellow cells. MFT (yellow) and pagefile (light green) runs are split into pieces
''' by their fragment counts. Used cells (blue, red when fragmented) and random white free cells
''' fill the space between. OnResize redraws at the new size, and the old Image is disposed after
''' the swap.
''' </summary>
Public Class clsDefragDisplay : Inherits PictureBox

#Region " 255 layout data "

    '*** The Defrag Variables ***
    Private m_DriveSize As Int32
    Private m_UsedSize As Int32
    Private m_PageSize As Int32
    Private m_MFTSize As Int32
    Private m_DriveFrag As Double
    Private m_PageFragments As Int32
    Private m_MFTFragments As Int32
    Private m_FreeFrag As Double

    Public Sub New(ByVal DriveSize As Int32, ByVal UsedSize As Int32, ByVal PageSize As Int32, ByVal MFTSize As Int32, ByVal PageFrag As Int32, ByVal MFTFrag As Int32, ByVal DriveFrag As Double, ByVal FreeFrag As Double)
        MyBase.New()

        'DriveSize = Total hard drive capacity (In Clusters)
        'UsedSize = Total clusters used by files (Does include size of pagefile and MFT!)
        'PageSize = Size of the pagefile cluster wise. 0 = no pagefile on hard disk
        'MFTSize = Size of the MasterFileTable in Clusters
        'DriveFrag = The overall Fragmentation of the Hard drive as compared to PhysicalFragments/MaxFragments
        'PageFrag = Current Number of Fragments on Pagefile (PhysicalFragments = 1 + (PageSize/PageFrag))
        'MFTFrag = Current Number of Fragments on MFT (PhysicalFragments = 1 + (MFTSize/MFTFrag))
        'FreeFrag = How fragmented the free space is (lower the more contiguous)

        m_DriveSize = DriveSize
        m_UsedSize = UsedSize
        m_PageSize = PageSize
        m_MFTSize = MFTSize
        m_DriveFrag = DriveFrag
        m_PageFragments = PageFrag
        m_MFTFragments = MFTFrag
        m_FreeFrag = FreeFrag

        DrawGraph()

    End Sub


    Private Sub DrawGraph()
        Dim BoxSizeh As Int32
        Dim BoxSizew As Int32
        Dim hdd As Bitmap = New Bitmap(Width, Height)
        Dim AutoDefrag As Graphics = Graphics.FromImage(hdd)
        Dim BarHeight As Int32
        Dim FragSkip As Int32
        Dim RandomMFT As Boolean
        Dim BarHeight2 As Int32
        Dim FragSkip2 As Int32
        Dim RandomPage As Boolean
        Dim clsNodeColor As System.Drawing.Color
        Dim DriveFrag As Int32
        Dim FreeFrag As Int32
        Dim InterleaveSpeed As Int32
        Dim UnFragged As Int32
        Dim BoxCount As Int32
        Dim i As Int32
        BoxSizeh = 2
        BoxSizew = 2
        BoxCount = (Height \ 2) * (Width \ 2)
        BarHeight = BoxCount * (m_MFTSize / m_DriveSize)
        RandomMFT = False
        FragSkip = BarHeight \ (m_MFTFragments + 1)
        BarHeight2 = BoxCount * (m_PageSize / m_DriveSize)
        RandomPage = False
        FragSkip2 = BarHeight2 \ (m_PageFragments + 1)
        UnFragged = BoxCount * (((m_UsedSize - (m_PageSize + m_MFTSize)) / m_DriveSize))
        InterleaveSpeed = Math.Max(FragSkip2, FragSkip) * 4
        DriveFrag = UnFragged * m_DriveFrag
        FreeFrag = BoxCount - (UnFragged + BarHeight2 + BarHeight)
        FreeFrag = FreeFrag * m_FreeFrag
        AutoDefrag.FillRectangle(Brushes.White, New Rectangle(0, 0, Width, Height))
        Randomize(DateAndTime.Timer)
        For i = 1 To BoxCount
            If BarHeight > 0 And RandomMFT = False Then
                clsNodeColor = Color.Yellow
                BarHeight = BarHeight - 1
                If FragSkip = 0 OrElse BarHeight Mod FragSkip = 0 Then
                    RandomMFT = True
                End If
            ElseIf BarHeight2 > 0 And RandomPage = False Then
                clsNodeColor = Color.LightGreen
                BarHeight2 = BarHeight2 - 1
                If FragSkip2 = 0 OrElse BarHeight2 Mod FragSkip2 = 0 Then
                    RandomPage = True
                End If
            ElseIf Int(Rnd(1) * 100 + 1) < (m_FreeFrag * 100) And FreeFrag > 0 Then
                clsNodeColor = Color.White
                FreeFrag = FreeFrag - 1
            ElseIf UnFragged > 0 Then
                If Int(Rnd(1) * 100 + 1) < (m_DriveFrag * 100) And DriveFrag > 0 Then
                    DriveFrag = DriveFrag - 1
                    clsNodeColor = Color.Red
                Else
                    clsNodeColor = Color.Blue
                End If
                UnFragged = UnFragged - 1
                If InterleaveSpeed = 0 OrElse UnFragged Mod InterleaveSpeed = 0 Then
                    RandomPage = False
                    RandomMFT = False
                End If
            Else
                clsNodeColor = Color.White
            End If
            Dim SolidNode As New System.Drawing.SolidBrush(clsNodeColor)
            AutoDefrag.FillRectangle(SolidNode, (i Mod (Width \ 2)) * 2, (i \ (Width \ 2)) * 2, BoxSizeh, BoxSizew)
            SolidNode.Dispose()
        Next
        AutoDefrag.Dispose()
        Dim OldImage As System.Drawing.Image = Image
        Image = hdd
        If OldImage IsNot Nothing Then OldImage.Dispose()

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        DrawGraph()
    End Sub
#End Region

End Class
