''' <summary>
''' Builds the outlines of the stiffener plate inside each box cell of a section and draws them. The
''' constructor reads the inner cell polylines from a SecInLine, whose GetInPLines must already have
''' run, and offsets each one by Grid.tDy to produce ChamferLines. When HoleNum is positive, it also
''' builds one passage outline per hole into HoleLines. Both arrays are filled only at construction,
''' so later changes to Grid take effect only when a new instance is built. The input polylines are
''' changed in place, because inLine is the same array object that InSec.InPLines holds.
''' </summary>
Public Class SecGridLine
    Private InSec As SecInLine '输入的截面结构
    Private inLine() As Entity.PLine '输入的内轮廓截面信息
    Private Grid As GridData '输入的加劲肋数据
    Public ChamferLines() As Entity.PLine '获取的倒角线， 单位米
    Public HoleLines() As Entity.PLine '获取的横向通道线，单位米
    '获取加劲肋所在的空间多段线

    Public Sub New(ByVal InSecLine As SecInLine, ByVal MyGrid As GridData)
        InSec = InSecLine
        inLine = InSec.InPLines
        Grid = MyGrid
        GetGridChamferLine()
        ' HoleLines stays Nothing when there are no holes. Drawing tests HoleNum rather than the
        ' array, so the count and the array must agree.
        If Grid.HoleNum > 0 Then
            GetHoleLine()
        Else
            HoleLines = Nothing
        End If
    End Sub

    '输出加劲肋的所有线条包含倒角线和通道线和通道线的倒角线
    Public Sub Drawing()
        Dim MyDraw As New Entity.Drawing
        For I As Integer = 0 To UBound(ChamferLines)
            MyDraw.DrawingPLine(ChamferLines(I), False, False, False)
        Next
        If Grid.HoleNum > 0 Then
            ' This relies on HoleLines having exactly HoleNum entries, which GetHoleLine
            ' guarantees by sizing the array from the same count.
            For I As Integer = 0 To Grid.HoleNum - 1
                MyDraw.DrawingPLine(HoleLines(I), False, False, False)
            Next
        End If
    End Sub

    '获取加劲肋的倒角多段线
    Private Sub GetGridChamferLine()
        ReDim ChamferLines(UBound(inLine))
        For I As Integer = 0 To UBound(inLine)
            Dim xx, yy, xx1, yy1 As Double
            ' PtLength is computed and copied into Mile before the offset. Both writes land on the
            ' SecInLine's own polylines.
            inLine(I).GetPtLength()
            inLine(I).Mile = inLine(I).PtLength
            ChamferLines(I) = Entity.OffSet.Offset(inLine(I), Grid.tDy)
            xx = ChamferLines(I).Pt1(0)
            yy = ChamferLines(I).Pt1(1)

            xx1 = ChamferLines(I).Pt2(0)
            yy1 = ChamferLines(I).Pt2(1)
            ' The first and last vertices are both moved to the midpoint of Pt1 and Pt2. For
            ' example, Pt1 (0,0) and Pt2 (2,0) put both ends at (1,0).
            ChamferLines(I).Pt(0).Pt(0) = (xx + xx1) / 2
            ChamferLines(I).Pt(0).Pt(1) = (yy + yy1) / 2
            ChamferLines(I).Pt(ChamferLines(I).PtNum - 1).Pt(0) = (xx + xx1) / 2
            ChamferLines(I).Pt(ChamferLines(I).PtNum - 1).Pt(1) = (yy + yy1) / 2
        Next
    End Sub
    '获取横向通道形状
    Private Sub GetHoleLine()
        ReDim HoleLines(Grid.HoleNum - 1)
        Dim Num As Integer
        ' One Region is reused for every hole, and its count and point arrays are reset at the
        ' start of each pass.
        Dim HoleLine As New Geometry.Region
        For I As Integer = 0 To Grid.HoleNum - 1
            Num = 0
            ' Twenty slots is more than any pass can fill, since the most is four top points plus
            ' four bottom points.
            HoleLine.Num = 20
            HoleLine.NewPts(HoleLine.Num)
            ' BaseH is the bottom of the passage: the beam depth is taken downward as negative and
            ' then raised by LowHy. For example, BeamH 5 and LowHy 1 give -4.
            Dim BaseH As Double = -Math.Abs(InSec.BeamH) + Grid.LowHy(I)
            '获取通道左右两个点
            If Math.Abs(Grid.HoleTopDx(I)) < 0.001 And Grid.HoleTopDy(I) > 0.001 Then
                HoleLine.Pt(Num) = New Entity.Point '第一个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) - Grid.Width(I) / 2
                HoleLine.Pt(Num).Pt(1) = BaseH + Grid.Height(I)
                HoleLine.R(Num) = Grid.HoleTopDy(I)
                Num += 1
                HoleLine.Pt(Num) = New Entity.Point '第二个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) + Grid.Width(I) / 2
                HoleLine.Pt(Num).Pt(1) = BaseH + Grid.Height(I)
                HoleLine.R(Num) = Grid.HoleTopDy(I)
                Num += 1
            ElseIf Math.Abs(Grid.HoleTopDx(I)) > 0.001 And Grid.HoleTopDy(I) > 0.001 Then
                HoleLine.Pt(Num) = New Entity.Point '第一个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) - Grid.Width(I) / 2
                HoleLine.Pt(Num).Pt(1) = BaseH + Grid.Height(I) - Grid.HoleTopDy(I)
                Num += 1
                HoleLine.Pt(Num) = New Entity.Point '第二个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) - Grid.Width(I) / 2 + Grid.HoleTopDx(I)
                HoleLine.Pt(Num).Pt(1) = BaseH + Grid.Height(I)
                Num += 1
                HoleLine.Pt(Num) = New Entity.Point '第三个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) + Grid.Width(I) / 2 - Grid.HoleTopDx(I)
                HoleLine.Pt(Num).Pt(1) = BaseH + Grid.Height(I)
                Num += 1
                HoleLine.Pt(Num) = New Entity.Point '第四个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) + Grid.Width(I) / 2
                HoleLine.Pt(Num).Pt(1) = BaseH + Grid.Height(I) - Grid.HoleTopDy(I)
                Num += 1
            ElseIf Math.Abs(Grid.HoleTopDx(I)) < 0.001 And Grid.HoleTopDy(I) < 0.001 Then
                HoleLine.Pt(Num) = New Entity.Point '第一个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) - Grid.Width(I) / 2
                HoleLine.Pt(Num).Pt(1) = BaseH + Grid.Height(I)
                HoleLine.R(Num) = 0
                Num += 1
                HoleLine.Pt(Num) = New Entity.Point '第二个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) + Grid.Width(I) / 2
                HoleLine.Pt(Num).Pt(1) = BaseH + Grid.Height(I)
                HoleLine.R(Num) = 0
                Num += 1
            End If
            '获取通道下方的两个点
            If Math.Abs(Grid.HoleLowDx(I)) < 0.001 And Grid.HoleLowDy(I) > 0.001 Then
                HoleLine.Pt(Num) = New Entity.Point '第一个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) + Grid.Width(I) / 2
                HoleLine.Pt(Num).Pt(1) = BaseH
                HoleLine.R(Num) = Grid.HoleLowDy(I)
                Num += 1
                HoleLine.Pt(Num) = New Entity.Point '第二个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) - Grid.Width(I) / 2
                HoleLine.Pt(Num).Pt(1) = BaseH
                HoleLine.R(Num) = Grid.HoleLowDy(I)
                Num += 1
            ElseIf Math.Abs(Grid.HoleLowDx(I)) > 0.001 And Grid.HoleLowDy(I) > 0.001 Then
                HoleLine.Pt(Num) = New Entity.Point '第一个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) + Grid.Width(I) / 2
                HoleLine.Pt(Num).Pt(1) = BaseH + Grid.HoleLowDy(I)
                Num += 1
                HoleLine.Pt(Num) = New Entity.Point '第二个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) + Grid.Width(I) / 2 - Grid.HoleLowDx(I)
                HoleLine.Pt(Num).Pt(1) = BaseH
                Num += 1
                HoleLine.Pt(Num) = New Entity.Point '第三个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) - Grid.Width(I) / 2 + Grid.HoleLowDx(I)
                HoleLine.Pt(Num).Pt(1) = BaseH
                Num += 1
                HoleLine.Pt(Num) = New Entity.Point '第四个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) - Grid.Width(I) / 2
                HoleLine.Pt(Num).Pt(1) = BaseH + Grid.HoleLowDy(I)
                Num += 1
            ElseIf Math.Abs(Grid.HoleLowDx(I)) < 0.001 And Grid.HoleLowDy(I) < 0.001 Then
                HoleLine.Pt(Num) = New Entity.Point '第一个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) + Grid.Width(I) / 2
                HoleLine.Pt(Num).Pt(1) = BaseH
                HoleLine.R(Num) = 0
                Num += 1
                HoleLine.Pt(Num) = New Entity.Point '第二个点
                HoleLine.Pt(Num).Pt(0) = Grid.HoleCenterX(I) - Grid.Width(I) / 2
                HoleLine.Pt(Num).Pt(1) = BaseH
                HoleLine.R(Num) = 0
                Num += 1
            End If

            ' The arrays are trimmed to the points actually added, so GetPLine sees only Num
            ' vertices. With cut corners at both top and bottom, Num is 8.
            ReDim Preserve HoleLine.Pt(Num - 1)
            ReDim Preserve HoleLine.R(Num - 1)
            HoleLine.Num = Num
            HoleLines(I) = HoleLine.GetPLine(0.1)
        Next
    End Sub
End Class
