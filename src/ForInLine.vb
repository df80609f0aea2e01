' Locates the inner outline of one box cell, chosen by Num, from the outer section outline
' (SecOutLine), the inner data in DeckData and the web data in WebData. The web-side methods give
' a cell's left and right inner web faces, and the corner methods intersect these with the outer
' top line offset by the cell's top thickness and the outer bottom line offset by BottomH. The
' chamfer methods pass three corners and the chamfer sizes to GetCharmferLine, and the mid-line
' methods join the chamfer ends. Nothing is cached: every call recomputes its corners, so DeckData
' and WebData must be filled first.
Imports Maths
Imports Geometry.CornerPt
Imports Entity
Imports Entity.Geometry.Geometry2D
''' <summary>
''' 用于箱梁各线定位
''' </summary>
''' <remarks></remarks>
Public Class ForInLine
    '获取顶板中心线
    ''' <summary></summary>
    ''' <param name="Num">箱梁孔ID号</param>     
    ''' <param name="OutSec">外轮廓截面数据</param>   
    ''' <param name="InSec">内轮廓截面数据</param>
    ''' <returns>返回箱梁顶板中心线的两个端点</returns>
    Public Shared Function GetBoxTopMidLine(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As Entity.Line
        Dim TopI As Double()
        Dim TopK() As Double = Nothing
        Dim TopJ() As Double = Nothing, TopL() As Double = Nothing
        Dim MidLine As Entity.Line
        TopI = Nothing

        ' Only the last chamfer point of each side is kept as an end of the top-plate line: the
        ' third where there is one, else the second. The first output goes to a throwaway temporary.
        GetTopLeftCharmferPts(Num, OutSec, InSec, Web, Nothing, TopJ, TopI)
        GetTopRightCharmferPts(Num, OutSec, InSec, Web, Nothing, TopL, TopK)
        MidLine = New Entity.Line
        MidLine.Pt1 = If(TopI, TopJ)
        MidLine.Pt2 = If(TopK, TopL)
        Return MidLine
    End Function
    '底板中心线
    ''' <summary></summary>
    ''' <param name="Num">箱梁孔ID号</param>     
    ''' <param name="OutSec">外轮廓截面数据</param>   
    ''' <param name="InSec">内轮廓截面数据</param>
    ''' <returns>返回箱梁底板中心两个端点</returns>
    Public Shared Function GetBoxLowMidLine(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As Entity.Line
        ' Each bottom chamfer line's Pt2 is taken as that side's end, so the line runs between the
        ' two bottom chamfers of cell Num.
        Dim LowJ As Line
        Dim LowK As Line
        Dim MidLine As Entity.Line
        LowJ = GetLowLeftCharmferLine(Num, OutSec, InSec, Web)
        LowK = GetLowRightCharmferLine(Num, OutSec, InSec, Web)
        MidLine = New Entity.Line
        MidLine.Pt1 = LowJ.Pt2
        MidLine.Pt2 = LowK.Pt2
        Return MidLine
    End Function
    ''' <summary></summary>    
    ''' <param name="Num">箱梁孔ID号</param>        
    ''' <param name="OutSec">外轮廓截面数据</param>   
    ''' <param name="InSec">内轮廓截面数据</param>
    ''' <returns>顶板左上角点</returns>
    ''' <remarks></remarks>
    Public Shared Function GetBoxTopLeftCorner(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As Double()
        ' The corner lies on the left web's inner face and on the outer top line offset by the
        ' mean of the cell's LTopH and RTopH, e.g. 0.25 and 0.35 give 0.30; both top corners use
        ' this one offset line.
        Dim OutLine As Entity.Line
        Dim Y1 As Double
        Dim TopLine As Entity.PLine
        Dim i As Integer
        i = Num
        OutLine = GetBoxLeftWebSide(Num, OutSec, InSec, Web)
        Y1 = (InSec.LTopH(i) + InSec.RTopH(i)) / 2
        TopLine = offset.OffsetAtRight(OutSec.TopLine, Y1)
        Return GetIntersection(OutLine, TopLine)
    End Function
    ''' <summary></summary>    
    ''' <param name="Num">箱梁孔ID号</param>        
    ''' <param name="OutSec">外轮廓截面数据</param>   
    ''' <param name="InSec">内轮廓截面数据</param>
    ''' <returns>返回顶板右上角点</returns>
    ''' <remarks></remarks>
    Public Shared Function GetBoxTopRightCorner(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As Double()
        ' Same offset top line as the left corner, intersected with the right web's inner face
        ' instead.
        Dim OutLine As Entity.Line
        Dim Y1 As Double
        Dim TopLine As Entity.PLine
        Dim i As Integer
        i = Num
        OutLine = GetBoxRightWebSide(Num, OutSec, InSec, Web)
        Y1 = (InSec.LTopH(i) + InSec.RTopH(i)) / 2
        TopLine = offset.OffsetAtRight(OutSec.TopLine, Y1)
        Return GetIntersection(OutLine, TopLine)
    End Function
    ''' <summary></summary>    
    ''' <param name="Num">箱梁孔ID号</param>        
    ''' <param name="OutSec">外轮廓截面数据 类型：SecOutLine</param>   
    ''' <param name="InSec">内轮廓截面数据，类型：DeckData</param>
    ''' <returns> 返回 左下角点</returns>
    ''' <remarks></remarks>
    Public Shared Function GetBoxLowLeftCorner(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As Double()
        ' BottomH is one value for the whole section, so every cell's bottom corners lie on the
        ' same offset of the outer bottom line; this uses OffsetAtLeft where the top uses
        ' OffsetAtRight.
        Dim OutLine As Entity.Line
        Dim Y1 As Double
        Dim BottomLine As Entity.Line
        Dim i As Integer
        i = Num
        OutLine = GetBoxLeftWebSide(Num, OutSec, InSec, Web)
        Y1 = InSec.BottomH
        BottomLine = offset.OffsetAtLeft(OutSec.BottomLine, Y1)
        Return GetIntersection(OutLine, BottomLine)
    End Function
    ''' <summary></summary>    
    ''' <param name="Num">箱梁孔ID号</param>        
    ''' <param name="OutSec">外轮廓截面数据</param>   
    ''' <param name="InSec">内轮廓截面数据</param>
    ''' <returns>返回 底板 两外 右下角点 </returns>
    ''' <remarks></remarks>
    Public Shared Function GetBoxLowRightCorner(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As Double()
        Dim OutLine As Entity.Line
        Dim Y1 As Double
        Dim BottomLine As Entity.Line
        Dim i As Integer
        i = Num
        OutLine = GetBoxRightWebSide(Num, OutSec, InSec, Web)
        Y1 = InSec.BottomH
        BottomLine = offset.OffsetAtLeft(OutSec.BottomLine, Y1)
        Return GetIntersection(OutLine, BottomLine)
    End Function


    ''' <summary></summary>    
    ''' <param name="Num">箱梁孔ID号</param>        
    ''' <param name="OutSec">外轮廓截面数据 类型：SecOutLine</param>   
    ''' <param name="InSec">内轮廓截面数据，类型：DeckData</param>
    ''' <returns> 返回 左顶板倒角线，如果有上底板，存于Pt(2)</returns>    
    Public Shared Function GetTopLeftCharmferLine(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As PLine
        ' Builds a three-point polyline, cloning each array so the PLine shares none with the
        ' caller; when GetTopLeftCharmferPts has merged coincident points and left PtK Nothing,
        ' the point count drops to 2.
        Dim PtI(), PtJ(), PtK() As Double
        Dim CharmferLine As PLine
        PtI = Nothing
        PtJ = Nothing
        PtK = Nothing
        GetTopLeftCharmferPts(Num, OutSec, InSec, Web, PtI, PtJ, PtK)
        CharmferLine = New PLine
        CharmferLine.PtNum = 3
        CharmferLine.NewPoint()
        CharmferLine.Pt(0).Pt = CType(PtI.Clone, Double())
        CharmferLine.Pt(1).Pt = CType(PtJ.Clone, Double())
        If Not PtK Is Nothing Then
            CharmferLine.Pt(2).Pt = CType(PtK.Clone, Double())
        Else
            CharmferLine.PtNum = 2
            CharmferLine.NewPoint()
        End If
        Return CharmferLine
    End Function
    ''' <summary></summary>    
    ''' <param name="Num">箱梁孔ID号</param>        
    ''' <param name="OutSec">外轮廓截面数据</param>   
    ''' <param name="InSec">内轮廓截面数据</param>
    ''' <returns> 返回 右顶板倒角线，如果有上底板，存于Pt(2)</returns>
    ''' <remarks></remarks>
    Public Shared Function GetTopRightCharmferLine(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As PLine
        ' Mirror of GetTopLeftCharmferLine using the right chamfer points.
        Dim PtI(), PtJ(), PtK() As Double
        Dim CharmferLine As PLine
        PtI = Nothing
        PtJ = Nothing
        PtK = Nothing
        GetTopRightCharmferPts(Num, OutSec, InSec, Web, PtI, PtJ, PtK)
        CharmferLine = New PLine
        CharmferLine.PtNum = 3
        CharmferLine.NewPoint()
        CharmferLine.Pt(0).Pt = CType(PtI.Clone, Double())
        CharmferLine.Pt(1).Pt = CType(PtJ.Clone, Double())
        If Not PtK Is Nothing Then
            CharmferLine.Pt(2).Pt = CType(PtK.Clone, Double())
        Else
            CharmferLine.PtNum = 2
            CharmferLine.NewPoint()
        End If
        Return CharmferLine

    End Function

    ''' <summary></summary>    
    ''' <param name="Num">箱梁孔ID号</param>        
    ''' <param name="OutSec">外轮廓截面数据</param>   
    ''' <param name="InSec">内轮廓截面数据</param>
    ''' <param name="PtI">左顶板倒角线第1点=上下底板倒角点</param>  
    ''' <param name="PtJ">左顶板倒角线第2点=左外缘顶板沿高Hi顶板缘边线交点</param>  
    ''' <param name="PtK">左顶板倒角线第3点=倒角点</param>  
    Public Shared Sub GetTopLeftCharmferPts(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData, _
     ByRef PtI() As Double, ByRef PtJ() As Double, ByRef PtK() As Double)
        Dim i As Integer
        Dim DX1, DX2, DY1, DY2, DX, DY As Double
        i = Num
        Dim SideLine As Entity.Line
        '先计算倒角点_________________________
        '计算宽度
        Dim LowLeft() As Double = GetBoxLowLeftCorner(Num, OutSec, InSec, Web)
        Dim TopLeft() As Double = GetBoxTopLeftCorner(Num, OutSec, InSec, Web)
        Dim TopRight() As Double = GetBoxTopRightCorner(Num, OutSec, InSec, Web)
        ' DX1/DY1 size the first chamfer segment and DX2/DY2 the second; a zero width also zeroes
        ' its height, so a segment with no width adds no height to the totals.
        DX1 = InSec.LTopDX(i)
        DY1 = InSec.LTopDY(i)
        DX2 = InSec.LTopDX2(i)
        DY2 = InSec.LTopDY2(i)
        If DX1 = 0 Then
            DY1 = 0
        End If
        If DX2 = 0 Then
            DY2 = 0
        End If
        DX = DX1 + DX2
        DY = DY1 + DY2
        ' GetCharmferLine gets the bottom-left, top-left and top-right corners and the summed
        ' sizes; its Pt1 becomes PtI and Pt2 PtK, and PtJ is placed from PtI by the first segment
        ' alone, e.g. PtI (1.0, 2.0) with DX1 0.2 and DY1 0.1 gives PtJ (1.2, 2.1).
        SideLine = GetCharmferLine(LowLeft, TopLeft, TopRight, DX, DY)
        PtI = SideLine.Pt1
        PtK = SideLine.Pt2
        ' PtJ gets three elements; only the first two are set and the third stays 0.
        PtJ = New Double(2) {}
        PtJ(0) = PtI(0) + DX1
        PtJ(1) = PtI(1) + DY1
        '修改，当PtI,PtJ,PtK，有2个以上重合时，则只剑余一个点________2006.12.06
        If Distance(PtI, PtJ) < 0.001 Then
            PtJ = CType(PtK.Clone, Double())
            PtK = Nothing
        ElseIf Distance(PtJ, PtK) < 0.001 Then
            PtK = Nothing
        End If
    End Sub
    Public Shared Sub GetTopRightCharmferPts(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData, _
  ByRef PtI() As Double, ByRef PtJ() As Double, ByRef PtK() As Double)
        Dim i As Integer
        Dim DX1, DX2, DY1, DY2, DX, DY As Double
        i = Num
        Dim SideLine As Entity.Line
        '先计算倒角点_________________________
        '计算宽度
        Dim LowRight() As Double = GetBoxLowRightCorner(Num, OutSec, InSec, Web)
        Dim TopRight() As Double = GetBoxTopRightCorner(Num, OutSec, InSec, Web)
        Dim TopLeft() As Double = GetBoxTopLeftCorner(Num, OutSec, InSec, Web)
        ' Mirrors the left side: right sizes, corners passed as bottom-right, top-right, top-left,
        ' and PtJ moves left from PtI, e.g. PtI (8.0, 2.0) with DX1 0.2 and DY1 0.1 gives PtJ
        ' (7.8, 2.1).
        DX1 = InSec.RTopDX(i)
        DY1 = InSec.RTopDY(i)
        DX2 = InSec.RTopDX2(i)
        DY2 = InSec.RTopDY2(i)
        If DX1 = 0 Then
            DY1 = 0
        End If
        If DX2 = 0 Then
            DY2 = 0
        End If
        DX = DX1 + DX2
        DY = DY1 + DY2
        SideLine = GetCharmferLine(LowRight, TopRight, TopLeft, DX, DY)
        PtI = SideLine.Pt1
        PtK = SideLine.Pt2
        PtJ = New Double(2) {}
        PtJ(0) = PtI(0) - DX1
        PtJ(1) = PtI(1) + DY1
        '修改，当PtI,PtJ,PtK，有2个以上重合时，则只剑余一个点________2006.12.06
        If Distance(PtI, PtJ) < 0.001 Then
            PtJ = CType(PtK.Clone, Double())
            PtK = Nothing
        ElseIf Distance(PtJ, PtK) < 0.001 Then
            PtK = Nothing
        End If
    End Sub

    '获取底板倒角
    ''' <summary></summary>    
    ''' <param name="Num">箱梁孔ID号</param>        
    ''' <param name="OutSec">外轮廓截面数据</param>   
    ''' <param name="InSec">内轮廓截面数据</param>
    ''' <returns> 返回 左下底板倒角线，</returns>
    ''' <remarks></remarks>
    Public Shared Function GetLowLeftCharmferLine(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As Entity.Line
        Dim BottomDx, dy As Double
        Dim LowLine As Line
        Dim i As Integer = Num
        Dim TopLeft() As Double = GetBoxTopLeftCorner(Num, OutSec, InSec, Web)
        Dim LowLeft() As Double = GetBoxLowLeftCorner(Num, OutSec, InSec, Web)
        Dim LowRight() As Double = GetBoxLowRightCorner(Num, OutSec, InSec, Web)
        '计算宽度
        BottomDx = InSec.BottomDx
        dy = InSec.BottomDY
        ' The section-wide BottomDx and BottomDy serve every cell, with the top-left, bottom-left
        ' and bottom-right corners as the three points.
        LowLine = GetCharmferLine(TopLeft, LowLeft, LowRight, BottomDx, dy)
        Return LowLine

    End Function
    Public Shared Function GetLowRightCharmferLine(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As Entity.Line
        Dim BottomDx, dy As Double
        Dim LowLine As Line
        Dim i As Integer = Num
        Dim TopRight() As Double = GetBoxTopRightCorner(Num, OutSec, InSec, Web)
        Dim LowRight() As Double = GetBoxLowRightCorner(Num, OutSec, InSec, Web)
        Dim LowLeft() As Double = GetBoxLowLeftCorner(Num, OutSec, InSec, Web)
        '计算宽度
        BottomDx = InSec.BottomDx
        dy = InSec.BottomDY
        ' Mirror of the left bottom chamfer with top-right, bottom-right and bottom-left corners.
        LowLine = GetCharmferLine(TopRight, LowRight, LowLeft, BottomDx, dy)
        Return LowLine
    End Function

    '获取腹板外侧沿高
    ''' <summary></summary>    
    ''' <param name="Num">箱梁孔ID号</param>        
    ''' <param name="OutSec">外轮廓截面数据</param>   
    ''' <param name="InSec">内轮廓截面数据</param>
    ''' <returns>返回 左腹板外侧沿高</returns>
    ''' <remarks></remarks>
    Public Shared Function GetBoxLeftWebSide(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As Entity.Line
        Dim i As Integer
        i = Num
        Dim WebLine As Entity.Line
        WebLine = New Entity.Line
        ' Errors are skipped here, so a failing step leaves WebLine as it stood before that step.
        On Error Resume Next
        ' Webs are numbered 0 to BoxNum, and cell Num lies between web Num and web Num + 1. The
        ' first cell uses the outer left edge offset by WebH(0); inner cells use a vertical line
        ' at the right face of web Num, e.g. WebCenterD 5.0 and WebH 0.4 give x = 5.2, spanning y
        ' -100 to 100 so it crosses the offset top and bottom lines.
        If i = 0 Then
            WebLine.Pt1 = OutSec.LeftLowCorner
            WebLine.Pt2 = OutSec.LeftTopCorner
            WebLine = offset.OffsetAtRight(WebLine, Web.WebH(i))
            WebLine = WebLine.Extend(2, 2)
        Else
            WebLine.Pt1(0) = Web.WebCenterD(i) + Web.WebH(i) / 2
            WebLine.Pt1(1) = -100
            WebLine.Pt2(0) = WebLine.Pt1(0)
            WebLine.Pt2(1) = 100
        End If
        Return WebLine
    End Function
    ''' <summary></summary>    
    ''' <param name="Num">箱梁孔ID号</param>        
    ''' <param name="OutSec">外轮廓截面数据</param>   
    ''' <param name="InSec">内轮廓截面数据</param>
    ''' <returns>返回 右腹板外侧沿高</returns>
    ''' <remarks></remarks>
    Public Shared Function GetBoxRightWebSide(ByVal Num As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As Entity.Line
        Dim i As Integer
        i = Num
        Dim WebLine As Entity.Line
        WebLine = New Entity.Line
        ' The last cell uses the outer right edge offset by WebH(Num + 1); other cells use the
        ' left face of web Num + 1, e.g. WebCenterD 10.0 and WebH 0.4 give x = 9.8.
        If i = InSec.BoxNum - 1 Then
            WebLine.Pt1 = OutSec.RightLowCorner
            WebLine.Pt2 = OutSec.RightTopCorner
            WebLine = offset.OffsetAtLeft(WebLine, Web.WebH(i + 1))
            WebLine = WebLine.Extend(2, 2)
        Else
            WebLine.Pt1(0) = Web.WebCenterD(i + 1) - Web.WebH(i + 1) / 2
            WebLine.Pt1(1) = -100
            WebLine.Pt2(0) = WebLine.Pt1(0)
            WebLine.Pt2(1) = 100
        End If
        Return WebLine
    End Function
    '腹板中心线
    ''' <summary></summary>    
    ''' <param name="WebID">箱梁孔ID号</param>        
    ''' <param name="OutSec">外轮廓截面数据</param>   
    ''' <param name="InSec">内轮廓截面数据</param>
    ''' <returns>返回 腹板中心</returns>
    ''' <remarks></remarks>
    Public Shared Function GetWebCenterLine(ByVal WebID As Integer, ByVal OutSec As SecOutLine, ByVal InSec As DeckData, ByVal Web As WebData) As Entity.Line
        Dim WebLine As Line
        WebLine = New Line
        ' Webs 0 and BoxNum are centred on copies of the outer left and right edges themselves,
        ' with no offset; inner webs get a vertical line at WebCenterD from y -100 to 100.
        If WebID = 0 Then
            WebLine.Pt1 = CType(OutSec.LeftLowCorner.Clone, Double())
            WebLine.Pt2 = CType(OutSec.LeftTopCorner.Clone, Double())
        ElseIf WebID = InSec.BoxNum Then
            WebLine.Pt1 = CType(OutSec.RightLowCorner.Clone, Double())
            WebLine.Pt2 = CType(OutSec.RightTopCorner.Clone, Double())
        Else
            WebLine.Pt1(0) = Web.WebCenterD(WebID)
            WebLine.Pt1(1) = -100
            WebLine.Pt2(0) = Web.WebCenterD(WebID)
            WebLine.Pt2(1) = 100
        End If
        Return WebLine
    End Function

End Class
