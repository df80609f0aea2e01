' Computes the outline of a beam cross-section from an OutSectionData, with x negative on the left
' and positive on the right, and heights taken downward from the top polyline through
' GetMidYFromX. Arm edges, top corner points and the bottom corner line are derived first. The web
' sides, the corrected top line, the lower arm polylines and the corner-point lists are then built
' by calling those helpers again, so every function recomputes from OutSec and no state is kept
' between calls. A second class holds a thickness, six corner offsets and a list of holes for one
' section, sums the hole area and reads or writes them in a binary file whose field order must
' match in both directions.
Option Strict Off
Option Explicit On
Imports Entity
Imports Geometry
Imports Material
Imports Maths
Imports VB = Microsoft.VisualBasic
''' <summary>
''' An arm length below 0.001 is read as "no arm" throughout, and the functions that depend on an
''' arm then return Nothing or skip that point. All members except GetLeftLastArmSide and
''' GetRightLastArmSide are Shared.
''' </summary>
Public Class ForOutLine
    ''' <summary>
    ''' Joins the left end (Pt1) of the bottom corner line to the left top corner point, and returns
    ''' that segment after Extend(2, 2) rather than the bare segment.
    ''' </summary>
    Public Shared Function GetLeftWebSide(ByVal outsec As OutSectionData, ByVal BeamH As Double) As Line
        Dim aSide, PL As Line
        PL = New Line
        aSide = GetBottomCornerLine(outsec, BeamH)
        PL.Pt1 = aSide.Pt1
        PL.pt2 = GetLeftTopCornerPt(outsec)
        PL = PL.Extend(2, 2)
        GetLeftWebSide = PL
    End Function
    ''' <summary>
    ''' Mirror of GetLeftWebSide, starting from Pt2, the right end of the bottom corner line.
    ''' </summary>
    Public Shared Function GetRightWebSide(ByVal outsec As OutSectionData, ByVal BeamH As Double) As Line
        Dim aSide, PL As Line
        PL = New Line
        aSide = GetBottomCornerLine(outsec, BeamH)
        PL.Pt1 = aSide.Pt2
        PL.pt2 = GetRightTopCornerPt(outsec)
        PL = PL.Extend(2, 2)
        GetRightWebSide = PL
    End Function

    '求出关键点坐标
    '边线和顶线的交点
    Public Shared Function GetLeftArmTopPt(ByVal OutSec As OutSectionData) As Double()
        ' Pt(2) declares three elements. Only x and y are set, so z stays 0, as in the other point
        ' functions here.
        Dim Pt(2) As Double

        Pt(0) = -OutSec.LeftL
        Pt(1) = OutSec.TopPLine.GetMidYFromX(Pt(0))
        GetLeftArmTopPt = Pt
    End Function
    Public Shared Function GetRightArmTopPt(ByVal OutSec As OutSectionData) As Double()
        Dim Pt(2) As Double

        Pt(0) = OutSec.RightL
        Pt(1) = OutSec.TopPLine.GetMidYFromX(Pt(0))
        GetRightArmTopPt = Pt
    End Function


    'In leftArm the side of big arm
    Public Shared Function GetLeftArmSide(ByVal OutSec As OutSectionData) As PLine
        Dim Dx As Double, pLine As PLine, TrueX As Double
        Dim TopPLine As PLine
        ' Returns Nothing when the arm length is below 0.001. GetTrueTopLine, the mid-point and
        ' low-line functions and the outline allow for this.
        If OutSec.LeftArmLength < 0.001 Then Return Nothing
        pLine = New PLine
        TopPLine = OutSec.TopPLine
        ' Only the sign of Dx selects the shape. The x offset uses Math.Abs, so each shape steps
        ' inward from -LeftWidth by the same amount.
        Dx = OutSec.LeftSideDx
        TrueX = -OutSec.LeftWidth
        ' Dx above 0.001 gives three points, Dx below 0 gives four, and Dx from 0 to 0.001 falls
        ' to the two-point vertical edge. For example, with LeftWidth 5, Dx 0.5, LeftSideDy 0.2,
        ' LeftH1 0.8 and a flat top at y 0, the first branch gives (-4.5, 0), (-4.5, -0.2), (-5,
        ' -0.8).
        If OutSec.LeftSideDx > 0.001 Then
            '凹边
            pLine.PtNum = 3
            pLine.NewPoint(pLine.PtNum)
            pLine.Pt(0).Pt(0) = TrueX + Math.Abs(Dx)
            pLine.Pt(0).Pt(1) = TopPLine.GetMidYFromX(pLine.Pt(0).Pt(0))
            pLine.Pt(1).Pt(0) = pLine.Pt(0).Pt(0)
            pLine.Pt(1).Pt(1) = pLine.Pt(0).Pt(1) - OutSec.LeftSideDy
            pLine.Pt(2).Pt(0) = -OutSec.LeftWidth
            pLine.Pt(2).Pt(1) = TopPLine.GetMidYFromX(pLine.Pt(2).Pt(0)) - OutSec.LeftH1
        ElseIf OutSec.LeftSideDx < 0 Then
            pLine.PtNum = 4
            pLine.NewPoint(pLine.PtNum)
            '凸边
            pLine.Pt(0).Pt(0) = TrueX + Math.Abs(Dx)
            pLine.Pt(0).Pt(1) = TopPLine.GetMidYFromX(pLine.Pt(0).Pt(0))
            pLine.Pt(1).Pt(0) = pLine.Pt(0).Pt(0)
            pLine.Pt(1).Pt(1) = pLine.Pt(0).Pt(1) - OutSec.LeftSideDy
            pLine.Pt(2).Pt(0) = -OutSec.LeftWidth
            ' The horizontal step keeps the notch depth, so the fourth point drops straight down
            ' at -LeftWidth.
            pLine.Pt(2).Pt(1) = pLine.Pt(1).Pt(1)
            pLine.Pt(3).Pt(0) = -OutSec.LeftWidth
            ' This height is measured from the first top-line point, not from the top line at
            ' -LeftWidth as in the other two branches. The two agree only where the top is level
            ' over that span.
            pLine.Pt(3).Pt(1) = TopPLine.Pt(0).Pt(1) - OutSec.LeftH1
        Else
            pLine.PtNum = 2
            pLine.NewPoint(pLine.PtNum)
            pLine.Pt(0).Pt(0) = -OutSec.LeftWidth
            pLine.Pt(0).Pt(1) = TopPLine.GetMidYFromX(pLine.Pt(0).Pt(0))
            pLine.Pt(1).Pt(0) = -OutSec.LeftWidth
            pLine.Pt(1).Pt(1) = pLine.Pt(0).Pt(1) - OutSec.LeftH1
        End If
        Return pLine
    End Function

    Public Shared Function GetRightArmSide(ByVal OutSec As OutSectionData) As PLine
        Dim Dx As Double, pLine As PLine
        Dim TopPLine As PLine
        If OutSec.RightArmLength < 0.001 Then Return Nothing
        pLine = New PLine
        TopPLine = OutSec.TopPLine
        Dx = OutSec.RightsideDx
        If OutSec.RightsideDx > 0.001 Then
            '凹边
            pLine.PtNum = 3
            pLine.NewPoint(pLine.PtNum)
            ' Mirrors the left side: the edge is at +RightWidth and the step moves left from it by
            ' |Dx|.
            pLine.Pt(0).Pt(0) = OutSec.RightWidth - Math.Abs(Dx)
            pLine.Pt(0).Pt(1) = TopPLine.GetMidYFromX(pLine.Pt(0).Pt(0))
            pLine.Pt(1).Pt(0) = pLine.Pt(0).Pt(0)
            pLine.Pt(1).Pt(1) = pLine.Pt(0).Pt(1) - OutSec.RightsideDy
            pLine.Pt(2).Pt(0) = OutSec.RightWidth
            pLine.Pt(2).Pt(1) = TopPLine.GetMidYFromX(pLine.Pt(2).Pt(0)) - OutSec.RightH1
        ElseIf OutSec.RightsideDx < 0 Then
            pLine.PtNum = 4
            pLine.NewPoint(pLine.PtNum)
            '凸边
            pLine.Pt(0).Pt(0) = OutSec.RightWidth - Math.Abs(Dx)
            pLine.Pt(0).Pt(1) = TopPLine.GetMidYFromX(pLine.Pt(0).Pt(0))
            pLine.Pt(1).Pt(0) = pLine.Pt(0).Pt(0)
            pLine.Pt(1).Pt(1) = pLine.Pt(0).Pt(1) - OutSec.RightsideDy
            pLine.Pt(2).Pt(0) = OutSec.RightWidth
            pLine.Pt(2).Pt(1) = pLine.Pt(1).Pt(1)
            pLine.Pt(3).Pt(0) = OutSec.RightWidth
            ' Measured from the last top-line point, the right end, just as the left side uses the
            ' first.
            pLine.Pt(3).Pt(1) = TopPLine.Pt(TopPLine.PtNum - 1).Pt(1) - OutSec.RightH1
        Else
            pLine.PtNum = 2
            pLine.NewPoint(pLine.PtNum)
            pLine.Pt(0).Pt(0) = OutSec.RightWidth
            pLine.Pt(0).Pt(1) = TopPLine.GetMidYFromX(pLine.Pt(0).Pt(0))
            pLine.Pt(1).Pt(0) = OutSec.RightWidth
            pLine.Pt(1).Pt(1) = pLine.Pt(0).Pt(1) - OutSec.RightH1
        End If
        Return pLine
    End Function


    ''' <summary>
    ''' Copies the top polyline and moves its two end points to where the arm edges begin. An end is
    ''' kept where its arm is absent.
    ''' </summary>
    Public Shared Function GetTrueTopLine(ByVal OutSec As OutSectionData) As PLine
        Dim pLine, aLine As PLine, OriLine As PLine
        pLine = New PLine

        aLine = GetLeftArmSide(OutSec)
        Dim bLine As PLine
        bLine = GetRightArmSide(OutSec)
        OriLine = OutSec.TopPLine
        pLine.PtNum = OriLine.PtNum
        pLine.NewPoint(pLine.PtNum)
        ' The array from NewPoint is replaced by a clone of the original point array, so the
        ' result has the same count and order as TopPLine.
        pLine.Pt = CType(OriLine.Pt.Clone(), Entity.Point())
        If (Not aLine Is Nothing) Then
            ' The arm edge's first point lies on the top line at the inner end of any notch, so
            ' the top line ends there instead of at its stored end.
            pLine.Pt(0).Pt = CType(aLine.Pt(0).Pt.Clone(), Double())
        End If
        If (Not bLine Is Nothing) Then
            pLine.Pt(pLine.PtNum - 1).Pt = CType(bLine.Pt(0).Pt.Clone(), Double())
        End If
        Return pLine
    End Function
    Public Shared Function GetLeftTopCornerPt(ByVal OutSec As OutSectionData) As Double()
        Dim Pt(2) As Double, tempLine As PLine
        tempLine = OutSec.TopPLine
        ' For example, LeftL 6, LeftD1 1, LeftH3 0.5 and a flat top at y 0 give (-5, -0.5). Here
        ' LeftL is used, not LeftWidth as in the arm edge.
        Pt(0) = -OutSec.LeftL + OutSec.LeftD1
        Pt(1) = tempLine.GetMidYFromX(Pt(0)) - OutSec.LeftH3

        GetLeftTopCornerPt = Pt
    End Function
    Public Shared Function GetRightTopCornerPt(ByVal OutSec As OutSectionData) As Double()
        Dim Pt(2) As Double, tempLine As PLine
        tempLine = OutSec.TopPLine
        Pt(0) = OutSec.RightL - OutSec.RightD1
        Pt(1) = tempLine.GetMidYFromX(Pt(0)) - OutSec.RightH3
        GetRightTopCornerPt = Pt
    End Function
    Public Shared Function GetBottomCornerLine(ByVal OutSec As OutSectionData, ByVal BeamH As Double) As Line
        Dim Line1 As Line
        Dim lPt(2) As Double
        Dim lPt2(2) As Double
        Dim tempLine As PLine
        Dim Li1, Li2, Ri1 As Double
        Line1 = New Line
        tempLine = OutSec.TopPLine
        ' The bottom line passes through the point BeamH below the top line at x 0 and has slope
        ' Lefti2. It is used for both corners.
        lPt(0) = 0
        lPt(1) = tempLine.GetMidYFromX(0) - BeamH
        Li2 = OutSec.Lefti2
        ' Tan(pi/2 + Atan|i1|) equals -1/|i1|. The left web slope is the reciprocal of the
        ' inclination with the sign flipped. For example, Lefti1 = 0.2 gives a slope of -5.
        Li1 = Math.Tan(Math.PI / 2 + Math.Atan(Math.Abs(OutSec.Lefti1)))
        lPt2 = GetLeftTopCornerPt(OutSec)
        ' Each intersection call pairs a point with a slope. Pt1 is where the left web, through
        ' the left top corner, meets the bottom line.
        Line1.Pt1 = Cross.GetIntersection(lPt2, Li1, lPt, Li2)

        ' Tan(pi/2 - Atan|i1|) equals 1/|i1|, so Righti1 = 0.2 gives 5, the opposite sign to the
        ' left web. A zero inclination makes Atan zero, and Tan of pi/2 then returns a very large
        ' value, which gives a near-vertical web.
        Ri1 = Math.Tan(Math.PI / 2 - Math.Atan(Math.Abs(OutSec.Righti1)))
        lPt2 = GetRightTopCornerPt(OutSec)
        Line1.Pt2 = Cross.GetIntersection(lPt2, Ri1, lPt, Li2)
        Return Line1
    End Function
    ''' <summary>
    ''' Returns a vertical segment at x = -LeftLastLength. Pt1 is LeftH1 below the top line and Pt2
    ''' is on the top line. Both heights are read at the same x, since Pt1(0) already holds trueX.
    ''' </summary>
    Public Function GetLeftLastArmSide(ByVal OutSec As OutSectionData) As Line
        Dim aLine As Line
        Dim tempPLine As PLine
        Dim trueX As Double
        If OutSec.LeftLastLength < 0.001 Then Return Nothing
        aLine = New Line
        tempPLine = OutSec.TopPLine
        trueX = -OutSec.LeftLastLength
        aLine.Pt1(0) = trueX
        aLine.Pt1(1) = tempPLine.GetMidYFromX(aLine.Pt1(0)) - OutSec.LeftH1
        aLine.Pt2(0) = trueX
        aLine.Pt2(1) = tempPLine.GetMidYFromX(aLine.Pt1(0))
        Return aLine
    End Function
    ''' <summary>
    ''' Mirror of GetLeftLastArmSide at x = +RightLastLength, with the drop RightH1.
    ''' </summary>
    Public Function GetRightLastArmSide(ByVal OutSec As OutSectionData) As Line
        Dim aLine As Line
        Dim tempPLine As PLine
        Dim trueX As Double
        If OutSec.RightLastLength < 0.001 Then Return Nothing
        aLine = New Line
        tempPLine = OutSec.TopPLine
        trueX = +OutSec.RightLastLength
        aLine.Pt1(0) = trueX
        aLine.Pt1(1) = tempPLine.GetMidYFromX(aLine.Pt1(0)) - OutSec.RightH1
        aLine.Pt2(0) = trueX
        aLine.Pt2(1) = tempPLine.GetMidYFromX(aLine.Pt1(0))
        Return aLine
    End Function


    Public Shared Function GetLeftArmMidPt(ByVal OutSec As OutSectionData) As Double()
        Dim Pt(2) As Double
        Dim tempPLine As PLine
        tempPLine = OutSec.TopPLine
        ' When LeftD1 exceeds LeftD2 by more than 0.001, the mid point is placed independently,
        ' LeftD2 in from the left edge and LeftH2 below the top. For example, LeftWidth 5, LeftD2
        ' 0.6, LeftH2 1 and a flat top at y 0 give (-4.4, -1).
        If OutSec.LeftD1 - OutSec.LeftD2 > 0.001 Then
            Pt(0) = -OutSec.LeftWidth + OutSec.LeftD2

            Pt(1) = tempPLine.GetMidYFromX(Pt(0)) - OutSec.LeftH2
        ElseIf OutSec.LeftArmLength < 0.001 Then
            ' With no arm side there is no mid point either.
            Pt = Nothing
        Else

            ' Otherwise the point comes from the arm edge's Pt2. The clone keeps later edits from
            ' reaching that polyline's data.
            Pt = CType(GetLeftArmSide(OutSec).Pt2.Clone(), Double())

        End If
        GetLeftArmMidPt = Pt
    End Function
    Public Shared Function GetRightArmMidPt(ByVal OutSec As OutSectionData) As Double()
        Dim Pt(2) As Double
        Dim tempPLine As PLine
        tempPLine = OutSec.TopPLine
        ' Same three cases as the left side, with x measured from +RightWidth.
        If OutSec.RightD1 - OutSec.RightD2 > 0.001 Then
            Pt(0) = OutSec.RightWidth - OutSec.RightD2
            Pt(1) = tempPLine.GetMidYFromX(Pt(0)) - OutSec.RightH2
        ElseIf OutSec.RightArmLength < 0.001 Then
            Pt = Nothing
        Else
            Pt = CType(GetRightArmSide(OutSec).Pt2.Clone(), Double())
        End If
        GetRightArmMidPt = Pt
    End Function
    Public Shared Function GetLeftArmLowPts(ByVal OutSec As OutSectionData, _
            ByVal LeftTopR As Double) As CornerPt
        Dim LeftArmCenterPt(2) As Double
        ' The hole centre and the two points beside it all lie on the low arm polyline, so they
        ' follow its slopes.
        Dim BigArm As PLine = GetLeftArmLowPLine(OutSec)
        Dim HoleDiameter As Double = OutSec.LeftHalfHoleDiameter
        LeftArmCenterPt = GetLeftArmLowArcCenter(OutSec)
        Dim BigArm4 As Double()
        Dim pt As CornerPt

        ' These two points are half a diameter to each side of the hole centre in x. PointAtLine
        ' then uses the radius and the centre to reposition each one, and RightPoint and LeftPoint
        ' derive the two points between them.
        BigArm4 = BigArm.GetMidPointFromX(LeftArmCenterPt(0) - HoleDiameter / 2)
        Dim BigArm41 As Double()
        BigArm41 = BigArm.GetMidPointFromX(LeftArmCenterPt(0) + HoleDiameter / 2)
        Dim BigArm2 As Double()
        Dim BigArm3 As Double()
        Dim BigSide As PLine
        Dim MidBottom As Double()
        Dim LeftTopCorner As Double()

        BigArm4 = Maths.Geometry.PointAtLine(HoleDiameter / 2, LeftArmCenterPt, BigArm4)
        BigArm41 = Maths.Geometry.PointAtLine(HoleDiameter / 2, LeftArmCenterPt, BigArm41)
        BigArm2 = Maths.Geometry.RightPoint(LeftArmCenterPt, BigArm4, HoleDiameter / 2)
        BigArm3 = Maths.Geometry.LeftPoint(LeftArmCenterPt, BigArm41, HoleDiameter / 2)

        BigSide = GetLeftArmSide(OutSec)
        MidBottom = GetLeftArmMidPt(OutSec)
        LeftTopCorner = GetLeftTopCornerPt(OutSec)
        pt = New CornerPt
        ' Nine slots leave room for the most this list can hold: one edge point, four hole points,
        ' one mid point and the corner, seven in all.
        pt.Num = 9
        pt.NewPts(pt.Num)
        Dim i As Integer
        i = 0
        ' The outline starts at the last, lowest point of the arm edge, where there is one.
        If Not BigSide Is Nothing Then
            pt.Pt(i).Pt = CType(BigSide.Pt(UBound(BigSide.Pt)).Pt.Clone, Double())
            i = i + 1
        End If
        ' Both terms are evaluated, because And does not short-circuit. The hole is added only
        ' when its diameter and its distance from the side both exceed 0.01; otherwise the four
        ' hole points are computed but never used.
        If HoleDiameter > 0.01 And OutSec.LeftHalfHoleToSideX > 0.01 Then
            pt.Pt(i).Pt = CType(BigArm4.Clone, Double())
            i = i + 1
            pt.Pt(i).Pt = CType(BigArm2.Clone, Double())
            ' DY carries the hole radius on the two middle hole points, and the top corner below
            ' carries LeftTopR.
            pt.DY(i) = HoleDiameter / 2
            i = i + 1
            pt.Pt(i).Pt = CType(BigArm3.Clone, Double())
            pt.DY(i) = HoleDiameter / 2
            i = i + 1
            pt.Pt(i).Pt = CType(BigArm41.Clone, Double())
            i = i + 1
        End If

        If Not MidBottom Is Nothing Then
            pt.Pt(i).Pt = CType(MidBottom.Clone, Double())
            i = i + 1
        End If
        pt.Pt(i).Pt = CType(LeftTopCorner.Clone, Double())
        pt.DY(i) = LeftTopR
        i = i + 1
        ' Num is set to the count actually filled, and NewPts is called again with that count.
        pt.Num = i
        pt.NewPts(i)
        GetLeftArmLowPts = pt
    End Function
    Public Shared Function GetRightArmLowPts(ByVal OutSec As OutSectionData, _
           ByVal RightTopR As Double) As CornerPt
        ' Same steps as GetLeftArmLowPts, but the list starts at the top corner and ends at the
        ' arm edge. On both sides the points therefore run in increasing x when the dimensions are
        ' ordered normally.
        Dim BigArm As PLine = GetRightArmLowPLine(OutSec)
        Dim HoleDiameter As Double = OutSec.RightHalfHoleDiameter
        Dim RightArmCenterPt(2) As Double
        RightArmCenterPt = GetRightArmLowArcCenter(OutSec)
        Dim BigArm4 As Double()
        BigArm4 = BigArm.GetMidPointFromX(RightArmCenterPt(0) - HoleDiameter / 2)
        Dim BigArm41 As Double()
        BigArm41 = BigArm.GetMidPointFromX(RightArmCenterPt(0) + HoleDiameter / 2)
        Dim BigArm2 As Double()
        Dim BigArm3 As Double()
        Dim BigSide As PLine
        Dim RightBottom As Double()
        Dim RightTopCorner As Double()
        BigArm4 = Maths.Geometry.PointAtLine(HoleDiameter / 2, RightArmCenterPt, BigArm4)
        BigArm41 = Maths.Geometry.PointAtLine(HoleDiameter / 2, RightArmCenterPt, BigArm41)
        BigArm2 = Maths.Geometry.RightPoint(RightArmCenterPt, BigArm4, HoleDiameter / 2)
        BigArm3 = Maths.Geometry.LeftPoint(RightArmCenterPt, BigArm41, HoleDiameter / 2)

        BigSide = GetRightArmSide(OutSec)
        RightBottom = GetRightArmMidPt(OutSec)
        RightTopCorner = GetRightTopCornerPt(OutSec)
        Dim pt As CornerPt
        pt = New CornerPt
        pt.Num = 9
        pt.NewPts(pt.Num)
        Dim i As Integer
        i = 0
        pt.Pt(i).Pt = CType(RightTopCorner.Clone, Double())
        pt.DY(i) = RightTopR
        i = i + 1
        If Not RightBottom Is Nothing Then
            pt.Pt(i).Pt = CType(RightBottom.Clone, Double())
            i = i + 1
        End If
        ' Same 0.01 thresholds as the left side. Here DX is also set to 0 on the two middle hole
        ' points.
        If HoleDiameter > 0.01 And OutSec.RightHalfHoleToSideX > 0.01 Then
            pt.Pt(i).Pt = CType(BigArm4.Clone, Double())
            i = i + 1
            pt.Pt(i).Pt = CType(BigArm2.Clone, Double())
            pt.DX(i) = 0
            pt.DY(i) = HoleDiameter / 2
            i = i + 1
            pt.Pt(i).Pt = CType(BigArm3.Clone, Double())
            pt.DX(i) = 0
            pt.DY(i) = HoleDiameter / 2
            i = i + 1

            pt.Pt(i).Pt = CType(BigArm41.Clone, Double())
            i = i + 1
        End If
        If Not BigSide Is Nothing Then
            ' Uses the arm edge's Pt2 without cloning, where the left side takes a clone of the
            ' last point.
            pt.Pt(i).Pt = BigSide.Pt2
            i = i + 1
        End If

        pt.Num = i
        pt.NewPts(pt.Num)
        GetRightArmLowPts = pt
    End Function
    Public Shared Function GetLeftArmLowArcCenter(ByVal OutSec As OutSectionData) As Double()
        Dim tempPLine As PLine
        Dim trueX As Double
        Dim CenterPt() As Double
        tempPLine = GetLeftArmLowPLine(OutSec)
        ' The hole centre lies LeftHalfHoleToSideX in from the left edge and on the low arm
        ' polyline at that x. For example, LeftWidth 5 and offset 1.2 give x -3.8.
        trueX = -OutSec.LeftWidth + OutSec.LeftHalfHoleToSideX
        CenterPt = tempPLine.GetMidPointFromX(trueX)
        GetLeftArmLowArcCenter = CenterPt
    End Function
    Public Shared Function GetRightArmLowArcCenter(ByVal OutSec As OutSectionData) As Double()
        Dim tempPLine As PLine
        Dim trueX As Double
        Dim CenterPt() As Double
        tempPLine = GetRightArmLowPLine(OutSec)
        ' Measured from +RightWidth toward the centre.
        trueX = OutSec.RightWidth - OutSec.RightHalfHoleToSideX
        CenterPt = tempPLine.GetMidPointFromX(trueX)
        GetRightArmLowArcCenter = CenterPt
    End Function
    ''' <summary>
    ''' Builds at most three points: the last point of the arm edge, the arm mid point and the left
    ''' top corner. Those that are Nothing are skipped, so the polyline can shrink to the corner
    ''' alone.
    ''' </summary>
    Public Shared Function GetLeftArmLowPLine(ByVal OutSec As OutSectionData) As PLine
        Dim BigSide As PLine

        Dim bigarmpt4 As Double()
        Dim LeftTopCorner As Double()

        Dim LeftArmLine As PLine
        Dim i As Integer
        BigSide = GetLeftArmSide(OutSec)
        bigarmpt4 = GetLeftArmMidPt(OutSec)
        LeftTopCorner = GetLeftTopCornerPt(OutSec)
        LeftArmLine = New PLine
        LeftArmLine.PtNum = 3
        ' Allocated for three points, then reallocated at the end with PtNum set to the count
        ' filled.
        LeftArmLine.NewPoint()
        i = 0
        ' When the arm length is below 0.001, GetLeftArmSide returns Nothing and the line starts
        ' at the next point.
        If Not BigSide Is Nothing Then
            LeftArmLine.Pt(i).Pt = CType(BigSide.Pt(UBound(BigSide.Pt)).Pt.Clone, Double())
            i = i + 1
        End If
        If Not bigarmpt4 Is Nothing Then
            LeftArmLine.Pt(i).Pt = CType(bigarmpt4.Clone, Double())
            i = i + 1
        End If

        LeftArmLine.Pt(i).Pt = CType(LeftTopCorner.Clone, Double())
        i = i + 1
        LeftArmLine.PtNum = i
        LeftArmLine.NewPoint()
        GetLeftArmLowPLine = LeftArmLine
    End Function
    ''' <summary>
    ''' Mirror of GetLeftArmLowPLine, using the right arm edge, the right mid point and the right
    ''' top corner.
    ''' </summary>
    Public Shared Function GetRightArmLowPLine(ByVal OutSec As OutSectionData) As PLine
        Dim BigSide As PLine
        Dim bigarmpt4 As Double()
        Dim RightTopCorner As Double()
        Dim RightArmLine As PLine
        Dim i As Integer
        BigSide = GetRightArmSide(OutSec)
        bigarmpt4 = GetRightArmMidPt(OutSec)
        RightTopCorner = GetRightTopCornerPt(OutSec)
        RightArmLine = New PLine
        RightArmLine.PtNum = 3
        RightArmLine.NewPoint()
        i = 0
        If Not BigSide Is Nothing Then
            RightArmLine.Pt(i).Pt = CType(BigSide.Pt(UBound(BigSide.Pt)).Pt.Clone, Double())
            i = i + 1
        End If
        If Not bigarmpt4 Is Nothing Then
            RightArmLine.Pt(i).Pt = CType(bigarmpt4.Clone, Double())
            i = i + 1
        End If
        RightArmLine.Pt(i).Pt = CType(RightTopCorner.Clone, Double())
        i = i + 1
        RightArmLine.PtNum = i
        RightArmLine.NewPoint()
        GetRightArmLowPLine = RightArmLine
    End Function
End Class
''' <summary>
''' Holds one section's record: a thickness, three Dx/Dy corner pairs, and per-hole arrays indexed 0
''' to HoleNum - 1. Only the fields from Thickness to HoleLowDy go to and from the file.
''' </summary>
Public Class GridData
    Public Index As String

    Public Thickness As Double
    Public tDx As Double
    Public tDy As Double
    Public bDx As Double
    Public bDy As Double
    Public wDx As Double
    Public wDy As Double
    Public HoleNum As Integer
    Public HoleCenterX() As Double
    Public LowHy() As Double
    Public Width() As Double
    Public Height() As Double
    Public HoleTopDx() As Double
    Public HoleTopDy() As Double
    Public HoleLowDx() As Double
    Public HoleLowDy() As Double
    Public ToCenter As Double
    Public Angle As Double
    Public X0 As Double
    Public AtSection As Boolean

    Public Site As GridSite

    Public LeftTDx As Double
    Public LeftBDx As Double
    Public LeftWDx As Double
    Public rightTDx As Double
    Public rightBDx As Double
    Public rightWDx As Double
    Public AtPierCenter As Boolean

    Public Enum GridSite
        StartSide
        Middle
        EndSide
    End Enum
    ''' <summary>
    ''' Set only by the three-argument constructor and used only to build FileName.
    ''' </summary>
    Private ItemPath, BeamIndex, SecID As String

    Public Sub New()
    End Sub
    Public Sub New(ByVal ItemPath As String, ByVal BeamIndex As String, ByVal SecID As String)
        Me.ItemPath = ItemPath
        Me.BeamIndex = BeamIndex
        Me.SecID = SecID
    End Sub
    Public ReadOnly Property FileName() As String
        Get
            ' ItemPath is joined with no separator added, so it must already end with a backslash
            ' for the path to resolve.
            Return ItemPath & "共用\梁\" & BeamIndex & "_截面\" & SecID & "_bem.grd"
        End Get
    End Property
    ''' <summary>
    ''' Sums each hole's rectangle, width times height, less a top and a bottom corner term. For
    ''' example, width 2, height 1.5, a top corner of 0.2 by 0.2 and no lower corner give 3 - 0.04 =
    ''' 2.96. HoleNum of zero or less returns 0.
    ''' </summary>
    Public Function GetHoleArea() As Double
        Dim HoleArea As Double
        Dim TempArea As Double
        Dim TempArea1 As Double
        Dim TempArea2 As Double
        If HoleNum > 0 Then
            Dim i As Integer
            For i = 0 To HoleNum - 1
                TempArea = Height(i) * Width(i)
                TempArea1 = 0 : TempArea2 = 0
                ' A Dx of exactly 0.001 matches neither branch, so that corner subtracts nothing.
                If HoleTopDx(i) > 0.001 And HoleTopDy(i) > 0.001 Then
                    TempArea1 = HoleTopDx(i) * HoleTopDy(i)
                ElseIf HoleTopDx(i) < 0.001 And HoleTopDy(i) > 0.001 Then
                    ' When Dx is below 0.001 and Dy is above 0.001, the corner term is Dy × pi.
                    TempArea1 = HoleTopDy(i) * Math.PI
                End If
                If HoleLowDx(i) > 0.001 And HoleLowDy(i) > 0.001 Then
                    TempArea2 = HoleLowDx(i) * HoleLowDy(i)
                ElseIf HoleLowDx(i) < 0.001 And HoleLowDy(i) > 0.001 Then
                    TempArea2 = HoleLowDy(i) * Math.PI
                End If
                HoleArea = HoleArea + TempArea - TempArea1 - TempArea2
            Next
        End If
        GetHoleArea = HoleArea
    End Function
    ''' <summary>
    ''' Reads fields in the exact order Write stores them. Any change to one routine must be made to
    ''' the other, or every later value is read out of step.
    ''' </summary>
    Public Sub Input()

        Dim i As Integer
        ' A failed statement is skipped and reading goes on, so a missing or short file leaves
        ' fields with their earlier or default values instead of raising an error.
        On Error Resume Next
        FileOpen(3, FileName, OpenMode.Binary)
        Seek(3, 1)
        FileGetObject(3, Me.Thickness)
        FileGetObject(3, Me.tDx)
        FileGetObject(3, Me.tDy)
        FileGetObject(3, Me.bDx)
        FileGetObject(3, Me.bDy)
        FileGetObject(3, Me.wDx)
        FileGetObject(3, Me.wDy)

        ' The hole count is read before the arrays are sized. A count of 0 gives ReDim to -1,
        ' which makes empty arrays, and the loop does not run.
        FileGetObject(3, Me.HoleNum)
        ReDim Me.HoleCenterX(HoleNum - 1)
        ReDim Me.LowHy(HoleNum - 1)
        ReDim Me.Width(HoleNum - 1)
        ReDim Me.Height(HoleNum - 1)
        ReDim Me.HoleTopDx(HoleNum - 1)
        ReDim Me.HoleTopDy(HoleNum - 1)
        ReDim Me.HoleLowDx(HoleNum - 1)
        ReDim Me.HoleLowDy(HoleNum - 1)
        For i = 0 To Me.HoleNum - 1
            FileGetObject(3, Me.HoleCenterX(i))
            FileGetObject(3, Me.LowHy(i))
            FileGetObject(3, Me.Width(i))
            FileGetObject(3, Me.Height(i))
            FileGetObject(3, Me.HoleTopDx(i))
            FileGetObject(3, Me.HoleTopDy(i))
            FileGetObject(3, Me.HoleLowDx(i))
            FileGetObject(3, Me.HoleLowDy(i))

        Next
        ' Only a message is shown. The thickness is kept as read.
        If Me.Thickness < 0.1 Then
            MsgBox("隔板厚度输入不正确")
        End If
        FileClose(3)
        ' After reading, each corner offset is raised to at least 0.00001, so later code never
        ' sees zero or a negative value here. The per-hole offsets are not clamped.
        If Me.tDx < 0.00001 Then Me.tDx = 0.00001
        If Me.tDy < 0.00001 Then Me.tDy = 0.00001
        If Me.bDx < 0.00001 Then Me.bDx = 0.00001
        If Me.bDy < 0.00001 Then Me.bDy = 0.00001
        If Me.wDx < 0.00001 Then Me.wDx = 0.00001
        If Me.wDy < 0.00001 Then Me.wDy = 0.00001

    End Sub

    Public Sub Write()
        Dim j As Integer

        On Error Resume Next
        FileOpen(4, FileName, OpenMode.Binary)
        ' Writing starts at byte 1, the same position Input reads from.
        Seek(4, 1)
        FilePutObject(4, Me.Thickness)
        FilePutObject(4, Me.tDx)
        FilePutObject(4, Me.tDy)
        FilePutObject(4, Me.bDx)
        FilePutObject(4, Me.bDy)
        FilePutObject(4, Me.wDx)
        FilePutObject(4, Me.wDy)
        FilePutObject(4, Me.HoleNum)
        For j = 0 To Me.HoleNum - 1
            FilePutObject(4, Me.HoleCenterX(j))
            FilePutObject(4, Me.LowHy(j))
            FilePutObject(4, Me.Width(j))
            FilePutObject(4, Me.Height(j))
            FilePutObject(4, Me.HoleTopDx(j))
            FilePutObject(4, Me.HoleTopDy(j))
            FilePutObject(4, Me.HoleLowDx(j))
            FilePutObject(4, Me.HoleLowDy(j))
        Next

        FileClose(4)
        ' Because On Error Resume Next let the routine continue past a failure, this reports any
        ' error raised earlier in the sub, after the file has been closed.
        If Err.Number <> 0 Then MsgBox(FileName & " 隔板数据保存失败：" & Err.Description)
    End Sub
End Class
