''' <summary>
''' Derives the inner geometry of each box cell in a deck cross-section from the outer section, the
''' deck data and the web data. The constructor only stores its inputs and copies BeamH and BoxNum.
''' GetInPLines must then be called to size every per-box array to BoxNum and fill it. The closed
''' inner outlines come from GetInCornerPts, while the edges, centre lines, chamfer lines and corner
''' points come from the matching ForInLine helpers, each called with the same box index. The two
''' fillet properties report a corner radius only when the top chamfer is purely vertical.
''' </summary>
Public Class SecInLine
    Public OutSec As SecOutLine
    Public InPLines() As Entity.PLine '内轮廓
    Public InSec As DeckData
    Public Web As WebData
    Public BeamH As Double
    Public BoxNum As Integer
    Public BoxLeftWebSide() As Entity.Line '箱室左侧腹板边线
    Public BoxRightWebSide() As Entity.Line '箱室右侧腹板边线
    Public WebCenterLine() As Entity.Line '腹板中心线
    Public BoxTopMidLine() As Entity.Line '顶板中心线
    Public BoxLowMidLine() As Entity.Line '底板中心线
    Public LeftTopCharmferLine() As Entity.PLine '左上倒角线
    Public RightTopCharmferLine() As Entity.PLine '右上倒角线
    Public LeftLowCharmferLine() As Entity.Line '左下倒角线
    Public RightLowCharmferLine() As Entity.Line '右下倒角线
    Public BoxTopLeftCorner() As Entity.Point '箱室左上角点
    Public BoxTopRightCorner() As Entity.Point '箱室右上角点
    Public BoxLowLeftCorner() As Entity.Point '箱室左下角点
    Public BoxLowRightCorner() As Entity.Point '箱室 右下角点

    '初始化输入横断面结构
    Public Sub New(ByVal OutSection As SecOutLine, ByVal InSection As DeckData, ByVal Web As WebData)
        OutSec = OutSection
        InSec = InSection
        Me.Web = Web
        BeamH = OutSection.BeamH
        BoxNum = InSec.BoxNum
    End Sub
    '获取内轮廓，和各个分段线
    Public Sub GetInPLines()
        ' When BoxNum is 0, every array becomes empty and the loop below does nothing.
        ReDim InPLines(BoxNum - 1)
        ReDim BoxLeftWebSide(BoxNum - 1)
        ReDim BoxRightWebSide(BoxNum - 1)
        ReDim WebCenterLine(BoxNum - 1)
        ReDim BoxTopMidLine(BoxNum - 1)
        ReDim BoxLowMidLine(BoxNum - 1)
        ReDim LeftTopCharmferLine(BoxNum - 1)
        ReDim RightTopCharmferLine(BoxNum - 1)
        ReDim LeftLowCharmferLine(BoxNum - 1)
        ReDim RightLowCharmferLine(BoxNum - 1)
        ReDim BoxTopLeftCorner(BoxNum - 1)
        ReDim BoxTopRightCorner(BoxNum - 1)
        ReDim BoxLowLeftCorner(BoxNum - 1)
        ReDim BoxLowRightCorner(BoxNum - 1)
        Dim InCornerPts() As Geometry.CornerPt = GetInCornerPts()
        For I As Integer = 0 To BoxNum - 1
            InPLines(I) = InCornerPts(I).GetPLine()
            BoxLeftWebSide(I) = ForInLine.GetBoxLeftWebSide(I, OutSec, InSec, Web)
            BoxRightWebSide(I) = ForInLine.GetBoxRightWebSide(I, OutSec, InSec, Web)
            WebCenterLine(I) = ForInLine.GetWebCenterLine(I, OutSec, InSec, Web)
            BoxTopMidLine(I) = ForInLine.GetBoxTopMidLine(I, OutSec, InSec, Web)
            BoxLowMidLine(I) = ForInLine.GetBoxLowMidLine(I, OutSec, InSec, Web)
            LeftLowCharmferLine(I) = ForInLine.GetLowLeftCharmferLine(I, OutSec, InSec, Web)
            RightLowCharmferLine(I) = ForInLine.GetLowRightCharmferLine(I, OutSec, InSec, Web)
            LeftTopCharmferLine(I) = ForInLine.GetTopLeftCharmferLine(I, OutSec, InSec, Web)
            RightTopCharmferLine(I) = ForInLine.GetTopRightCharmferLine(I, OutSec, InSec, Web)
            ' Each Point is created first so the coordinate array returned by ForInLine can be
            ' stored in its Pt field.
            BoxTopLeftCorner(I) = New Entity.Point
            BoxTopRightCorner(I) = New Entity.Point
            BoxLowLeftCorner(I) = New Entity.Point
            BoxLowRightCorner(I) = New Entity.Point
            BoxTopLeftCorner(I).Pt = ForInLine.GetBoxTopLeftCorner(I, OutSec, InSec, Web)
            BoxTopRightCorner(I).Pt = ForInLine.GetBoxTopRightCorner(I, OutSec, InSec, Web)
            BoxLowLeftCorner(I).Pt = ForInLine.GetBoxLowLeftCorner(I, OutSec, InSec, Web)
            BoxLowRightCorner(I).Pt = ForInLine.GetBoxLowRightCorner(I, OutSec, InSec, Web)
        Next
    End Sub
    '提取箱室的倒角线
    Default Public ReadOnly Property BoxTopLeftFilletR(ByVal Num As Integer) As Double
        Get
            ' For example, LTopDX 0 and LTopDY 0.3 give 0.3, while LTopDX 0.2 gives 0. DX is
            ' compared without Abs, so a negative DX also passes the test. As the default
            ' property, indexing an instance with a box number returns this value.
            If InSec.LTopDX(Num) < 0.0001 And InSec.LTopDY(Num) > 0.0001 Then '如果水平投影长度小于0.0001。认为倒角为竖向倒角
                Return InSec.LTopDY(Num)
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property BoxTopRightFilletR(ByVal Num As Integer) As Double
        Get
            ' This is the same test for the right top corner. GetInCornerPts attaches this radius
            ' to the last point of that corner.
            If InSec.RTopDX(Num) < 0.0001 And InSec.RTopDY(Num) > 0.0001 Then '如果水平投影长度小于0.0001。认为倒角为竖向倒角
                Return InSec.RTopDY(Num)
            Else
                Return 0
            End If
        End Get
    End Property

    Public Function GetInCornerPts() As Geometry.CornerPt()
        ' Ten slots cover the most points the sequence below can add: up to three for each top
        ' corner and two for each bottom corner.
        Dim InLines(BoxNum - 1) As Geometry.CornerPt
        Dim I, K As Integer
        ' Despite their names, each of these receives one point's X,Y coordinate array from
        ' ForInLine. PtR holds Nothing when the corner has only two points.
        Dim PtX(), PtY(), PtR() As Double
        PtX = Nothing
        PtY = Nothing
        PtR = Nothing
        Dim RetLine As Entity.Line
        For I = 0 To BoxNum - 1
            InLines(I) = New Geometry.CornerPt
            InLines(I).Num = 10 '默认最大个数
            InLines(I).NewPts(InLines(I).Num)
            K = 0

            ForInLine.GetTopLeftCharmferPts(I, OutSec, InSec, Web, PtX, PtY, PtR) '获取倒角点集合
            ' Clone gives each vertex its own copy of the coordinates, so refilling these arrays
            ' in the next ForInLine call cannot change points already stored.
            InLines(I).Pt(K).Pt = PtX.Clone   '第一个点
            ' The left corner's radius goes on its first point. The right corner mirrors this
            ' order, so its radius ends up on its last point.
            InLines(I).DY(K) = BoxTopLeftFilletR(I) '当前点对应的圆弧半径
            K += 1
            InLines(I).Pt(K).Pt = PtY.Clone '第二个点
            K += 1
            If PtR IsNot Nothing Then '因为有些顶板倒角是有两点的有些是无两段的
                InLines(I).Pt(K).Pt = PtR.Clone '第三个点
                K += 1
            End If
            ' The right corner's points are added in reverse order (PtR, PtY, PtX) so the outline
            ' keeps one direction across the top.
            ForInLine.GetTopRightCharmferPts(I, OutSec, InSec, Web, PtX, PtY, PtR)
            If PtR IsNot Nothing Then '因为有些顶板倒角是有两点的有些是无两段的
                InLines(I).Pt(K).Pt = PtR.Clone '第三个点
                K += 1
            End If
            InLines(I).Pt(K).Pt = PtY.Clone '第二个点
            K += 1

            InLines(I).Pt(K).Pt = PtX.Clone   '第一个点
            InLines(I).DY(K) = BoxTopRightFilletR(I) '当前点对应的圆弧半径
            K += 1

            '现在结束顶板底腹板内倒角的寻找接下来获取下右倒角的两个点
            RetLine = ForInLine.GetLowRightCharmferLine(I, OutSec, InSec, Web)
            InLines(I).Pt(K).Pt = RetLine.Pt1 '一个点
            K += 1
            InLines(I).Pt(K).Pt = RetLine.Pt2 '另一个点
            K += 1

            '现在获取下左倒角的两个点
            RetLine = ForInLine.GetLowLeftCharmferLine(I, OutSec, InSec, Web)
            InLines(I).Pt(K).Pt = RetLine.Pt2 '一个点
            K += 1
            InLines(I).Pt(K).Pt = RetLine.Pt1 '另一个点
            K += 1

            ' Num is cut to the number of points actually added before ClearPt builds the CornerPt
            ' that is returned.
            InLines(I).Num = K
            InLines(I).NewPts(K)
            InLines(I) = InLines(I).ClearPt()
            For J As Integer = 0 To UBound(InLines(I).Pt)
                ' FormatCurrency rounds to three decimals and returns a string, which is converted
                ' back to Double on assignment. For example, 1.23456 becomes 1.235.
                InLines(I).Pt(J).Pt(0) = FormatCurrency(InLines(I).Pt(J).Pt(0), 3)
                InLines(I).Pt(J).Pt(1) = FormatCurrency(InLines(I).Pt(J).Pt(1), 3)
                InLines(I).DX(J) = FormatCurrency(InLines(I).DX(J), 3)
                InLines(I).DY(J) = FormatCurrency(InLines(I).DY(J), 3)
            Next
            InLines(I).Closed = True
            InLines(I).Hollow = True
        Next
        Return InLines '返回获取到的内截面角点信息
    End Function

End Class
