''' <summary>
''' Snaps a clicked position to the middle of one stretch of a polyline, either in the plane or
''' along a single axis. GetMidPoint picks the segment whose two end points lie closest in total to
''' the click and returns that segment's midpoint. GetMidPointY and GetMidPointX sort the vertex
''' coordinates on one axis and return the middle of the interval holding the clicked value. Each
''' function returns its input value when the point set is Nothing or no segment or interval fits.
''' </summary>
Module PublicClass

    '*********************************************************************
    '功能：计算一条线段上的中点，用于计算一段主筋
    '输入：Pt:折线集，
    '      MidPt:线上一点（图上点击的点）
    '输出：返回该线段的中点坐标
    '*********************************************************************
    Public Function GetMidPoint(ByVal Pt() As Entity.Point, ByVal MidPt() As Double) As Double()
        Dim Dis As Double, MinDis As Double, Index As Integer

        GetMidPoint = MidPt.Clone     '缺省函数值 -- 返回原来的点
        If Pt Is Nothing Then Exit Function

        ''也可直接求解交点，不划至线段分解  2007.12.05
        MinDis = 10000
        ' A single vertex gives no segment, so the clicked point comes back unchanged.
        If Pt Is Nothing OrElse UBound(Pt) <= 0 Then Exit Function

        ' Segment i is scored by the summed distances from the click to its two end points, and
        ' the smallest sum wins, the first on ties; sums of 10.2 for segment 0 and 15.4 for
        ' segment 1 pick segment 0. If every sum is 10000 or more, Index stays 0.
        For i As Integer = 0 To UBound(Pt) - 1
            Dis = CDec(Maths.Geometry.Distance(Pt(i).Pt, MidPt) + _
                       Maths.Geometry.Distance(Pt(i + 1).Pt, MidPt))   '求出该点到呈线的距离，取最小的一截
            If MinDis > Dis Then
                MinDis = Dis
                Index = i
            End If
        Next

        ' Result has three slots, but only X and Y are set, so Z stays 0.
        Dim Result(2) As Double
        Result(0) = (Pt(Index).Pt(0) + Pt(Index + 1).Pt(0)) / 2  '取中点坐标
        Result(1) = (Pt(Index).Pt(1) + Pt(Index + 1).Pt(1)) / 2  '取中点坐标
        GetMidPoint = Result

    End Function

    '*********************************************************************
    '功能：计算一条线段上的中点，用于计算一段主筋  'Ver2  2007.12.05 按顶部交点(可能的)
    '输入：Pt:折线集，
    '      Yk:线上一点的Y坐标（图上点击的点）
    '输出：返回该线段中点的Y坐标
    '*********************************************************************
    Public Function GetMidPointY(ByVal Pt() As Entity.Point, ByVal Yk As Double) As Double
        Dim p() As Double

        GetMidPointY = Yk    '缺省函数值 -- 返回原来的点
        If Pt Is Nothing Then Exit Function

        '也可直接求解交点，不划至线段分解  2007.12.05
        ReDim p(UBound(Pt))

        For i As Integer = 0 To UBound(Pt)
            p(i) = Pt(i).Pt(1)
        Next

        Maths.Array.MintoMax(p)

        For i As Integer = 0 To UBound(p) - 1
            ' This test needs p in ascending order after MintoMax. With Ys of 0, 300 and 500 and
            ' Yk 350, the answer is 400. A Yk equal to the largest value matches no interval, so
            ' it is returned unchanged.
            If Yk >= p(i) And Yk < p(i + 1) Then
                GetMidPointY = (p(i) + p(i + 1)) / 2
                Exit For
            End If
        Next

    End Function

    Public Function GetMidPointX(ByVal Pt() As Entity.Point, ByVal Xk As Double) As Double

        Dim p() As Double

        GetMidPointX = Xk    '缺省函数值 -- 返回原来的点
        If Pt Is Nothing Then Exit Function

        '也可直接求解交点，不划至线段分解  2007.12.05
        ReDim p(UBound(Pt))

        For i As Integer = 0 To UBound(Pt)
            p(i) = Pt(i).Pt(0)
        Next

        Maths.Array.MintoMax(p)

        For i As Integer = 0 To UBound(p) - 1
            If Xk >= p(i) And Xk < p(i + 1) Then
                GetMidPointX = (p(i) + p(i + 1)) / 2
                Exit For
            End If
        Next

    End Function

End Module
