' Builds the closed outer boundary of a beam cross-section from an OutSectionData and a beam
' height, largely through ForOutLine helpers. The constructor only stores the data and the top
' polyline as given. GetCornerPt walks the contour into an ordered point list. GetOutPLine turns
' that list into OutPLine and then fills the corner, web, arm and arc-centre fields, which stay
' unset until it has run. The four fillet-radius properties feed both methods. The remaining
' methods read top-line heights and the end units beyond each arm tip, with x negative on the left
' and positive on the right.
Imports Entity
Imports Geometry
Imports Maths
Imports Maths.Geometry
Public Class SecOutLine
    Public OutSec As OutSectionData
    Public OutPLine As PLine
    Public BeamH As Double
    Public TopLine As PLine
    Public BottomLine As Line
    ''' <summary>
    ''' Points are coordinate arrays indexed 0 for x and 1 for y.
    ''' </summary>
    Public LeftTopCorner() As Double
    Public RightTopCorner() As Double
    Public LeftLowCorner() As Double
    Public RightLowCorner() As Double
    Public LeftWebSide As Line '左侧腹板
    Public RightWebSide As Line '右侧腹板
    Public LeftArmLowLine As PLine '悬臂下部边线
    Public RightArmLowLine As PLine
    Public LeftArmSide As PLine '悬臂侧边
    Public RightArmSide As PLine
    Public LeftArmMidPt() As Double
    Public RightArmMidPt() As Double
    ''' <summary>
    ''' Each arc centre is assigned only when its fillet radius exceeds 0.01; otherwise GetOutPLine
    ''' leaves it untouched.
    ''' </summary>
    Public LeftTopArcCenter() As Double '圆角圆心点，
    Public RightTopArcCenter() As Double
    Public LeftLowArcCenter() As Double
    Public RightLowArcCenter() As Double
    ''' <summary>
    ''' With no OutSec the constructor returns at once and every field keeps its default, so members
    ''' that read OutSec need one supplied. TopLine starts as OutSec.TopPLine and is replaced by the
    ''' true top line in GetOutPLine, so TopYi and the end-unit methods read different lines before
    ''' and after that call.
    ''' </summary>
    Public Sub New(ByVal OutSec As OutSectionData, ByVal BeamHeight As Double)
        If OutSec Is Nothing Then Exit Sub
        Me.OutSec = OutSec
        Me.BeamH = BeamHeight
        Me.TopLine = OutSec.TopPLine
    End Sub

    Public Function GetCornerPt() As CornerPt
        Dim OutPt As New CornerPt
        Dim BottomCornerLine As Line
        ' Room for 100 points is reserved up front and trimmed after the walk, so the whole
        ' contour must fit in 100 points.
        OutPt.Num = 100
        OutPt.NewPts(OutPt.Num)

        Dim N0 As Integer
        '获取状态
        Dim TopLine As PLine
        TopLine = ForOutLine.GetTrueTopLine(OutSec)
        ' The walk starts with the top line read backwards, goes down the left arm side and along
        ' the left arm underside, crosses the bottom, and comes back up the right side to meet its
        ' start.
        For i As Integer = TopLine.PtNum - 1 To 0 Step -1
            OutPt.Pt(N0).Pt = TopLine.Pt(i).Pt.Clone
            N0 += 1
        Next
        Dim ArmSide As PLine = ForOutLine.GetLeftArmSide(OutSec)
        ' A section with no arm (arm length below 0.001) has no arm side.
        For i As Integer = 0 To If(ArmSide Is Nothing, -1, ArmSide.PtNum - 1)
            OutPt.Pt(N0).Pt = ArmSide.Pt(i).Pt.Clone
            N0 += 1
        Next
        Dim ArmLowPt As CornerPt
        ' The underside points arrive with their own DY values, worked out from the left top
        ' fillet radius, and these are copied across with the points.
        ArmLowPt = ForOutLine.GetLeftArmLowPts(OutSec, LeftTopFilletR)
        For i As Integer = 0 To ArmLowPt.Num - 1
            OutPt.Pt(N0).Pt = ArmLowPt.Pt(i).Pt.Clone
            OutPt.DY(N0) = ArmLowPt.DY(i)
            N0 += 1
        Next
        ' Of the points added here, only the two bottom corners get an explicit DY, their low
        ' fillet radius. Top line and arm side points keep DY at its initial value.
        BottomCornerLine = ForOutLine.GetBottomCornerLine(OutSec, BeamH)
        OutPt.Pt(N0).Pt = BottomCornerLine.Pt1.Clone
        OutPt.DY(N0) = LeftLowFilletR
        N0 += 1
        OutPt.Pt(N0).Pt = BottomCornerLine.Pt2.Clone
        OutPt.DY(N0) = RightLowFilletR

        N0 += 1
        ArmLowPt = ForOutLine.GetRightArmLowPts(OutSec, RightTopFilletR)
        For i As Integer = 0 To ArmLowPt.Num - 1
            OutPt.Pt(N0).Pt = ArmLowPt.Pt(i).Pt.Clone
            OutPt.DY(N0) = ArmLowPt.DY(i)
            N0 += 1
        Next
        ArmSide = ForOutLine.GetRightArmSide(OutSec)
        For i As Integer = If(ArmSide Is Nothing, -1, ArmSide.PtNum - 1) To 0 Step -1
            OutPt.Pt(N0).Pt = ArmSide.Pt(i).Pt.Clone
            N0 += 1
        Next
        ' The last arm side point repeats the first point and is left out; with no right arm side
        ' the last point is the web top and stays.
        OutPt.Num = If(ArmSide Is Nothing, N0, N0 - 1) '定点个数值比边的数量大1
        ' NewPts is called again with the real count so the list holds only the points written.
        OutPt.NewPts(OutPt.Num)
        OutPt = OutPt.ClearPt '判断是否删除重合点

        ' Each x, y, DX and DY is rounded to three decimals by formatting it as a currency string
        ' and converting it back to Double, so 1.23456 becomes 1.235.
        For I As Integer = 0 To UBound(OutPt.Pt)        '将各点误差修正
            OutPt.Pt(I).Pt(0) = FormatCurrency(OutPt.Pt(I).Pt(0), 3)                                        '将各点误差修正
            OutPt.Pt(I).Pt(1) = FormatCurrency(OutPt.Pt(I).Pt(1), 3)                                        '将各点误差修正
            OutPt.DX(I) = FormatCurrency(OutPt.DX(I), 3)
            OutPt.DY(I) = FormatCurrency(OutPt.DY(I), 3)
        Next

        ' The contour is marked closed, so the last point joins back to the first, and solid
        ' rather than hollow.
        OutPt.Closed = True
        OutPt.Hollow = False

        Return OutPt
    End Function
    Public Sub GetOutPLine()
        Dim CornerPt As CornerPt
        ' The contour is rebuilt on every call.
        CornerPt = Me.GetCornerPt
        Me.OutPLine = CornerPt.GetPLine
        Me.TopLine = ForOutLine.GetTrueTopLine(OutSec)
        Me.BottomLine = ForOutLine.GetBottomCornerLine(OutSec, BeamH)
        Me.LeftTopCorner = ForOutLine.GetLeftTopCornerPt(OutSec)
        Me.RightTopCorner = ForOutLine.GetRightTopCornerPt(OutSec)
        ' The low corners are the ends of the bottom corner line and share those arrays by
        ' reference rather than copying them.
        Me.LeftLowCorner = BottomLine.Pt1
        Me.RightLowCorner = BottomLine.Pt2

        ' Each web side runs from its low corner up to its top corner and holds the same arrays,
        ' so changing a corner point changes the web side too.
        Me.LeftWebSide = New Entity.Line
        LeftWebSide.Pt1 = LeftLowCorner
        LeftWebSide.Pt2 = LeftTopCorner
        Me.RightWebSide = New Entity.Line
        RightWebSide.Pt1 = RightLowCorner
        RightWebSide.Pt2 = RightTopCorner
        Me.LeftArmLowLine = ForOutLine.GetLeftArmLowPLine(OutSec)
        Me.RightArmLowLine = ForOutLine.GetRightArmLowPLine(OutSec)
        Me.LeftArmSide = ForOutLine.GetLeftArmSide(OutSec)
        Me.RightArmSide = ForOutLine.GetRightArmSide(OutSec)
        Me.LeftArmMidPt = ForOutLine.GetLeftArmMidPt(OutSec)
        Me.RightArmMidPt = ForOutLine.GetRightArmMidPt(OutSec)

        ' Each centre is found from the corner and its two neighbouring points, for the left top
        ' corner the left arm midpoint and the left low corner.
        If Me.LeftTopFilletR > 0.01 Then '左上角半径
            LeftTopArcCenter = Maths.Geometry.GetArcMidPt(LeftArmMidPt, LeftTopCorner, LeftLowCorner, LeftTopFilletR)
        End If
        If Me.RightTopFilletR > 0.01 Then  '右上角
            RightTopArcCenter = Maths.Geometry.GetArcMidPt(RightArmMidPt, RightTopCorner, RightLowCorner, RightTopFilletR)
        End If
        If Me.LeftLowFilletR > 0.01 Then '下左
            LeftLowArcCenter = Maths.Geometry.GetArcMidPt(LeftTopCorner, LeftLowCorner, RightLowCorner, LeftLowFilletR)
        End If
        If Me.RightLowFilletR > 0.01 Then '下右
            RightLowArcCenter = Maths.Geometry.GetArcMidPt(RightTopCorner, RightLowCorner, LeftLowCorner, RightLowFilletR)
        End If
    End Sub
    ''' <summary>
    ''' A corner counts as a round only when its horizontal size is below 0.001 and its vertical
    ''' size is above 0.01; the vertical size is then the radius. LeftDx1 = 0 with LeftDy1 = 0.3
    ''' gives 0.3, while LeftDx1 = 0.2 gives 0 whatever LeftDy1 is.
    ''' </summary>
    Public ReadOnly Property LeftTopFilletR As Double
        Get
            Dim R As Double
            If (OutSec.LeftDx1 < 0.001 And OutSec.LeftDy1 > 0.01) Then
                R = OutSec.LeftDy1
            Else
                R = 0
            End If
            Return R
        End Get
    End Property

    ''' <summary>
    ''' The same test is applied to the right top corner sizes RightDx1 and RightDy1.
    ''' </summary>
    Public ReadOnly Property RightTopFilletR As Double
        Get
            Dim R As Double
            If (OutSec.RightDx1 < 0.001 And OutSec.RightDy1 > 0.01) Then
                R = OutSec.RightDy1
            Else
                R = 0
            End If
            Return R
        End Get
    End Property
    ''' <summary>
    ''' The low corners use the second pair of sizes, Dx2 and Dy2, with the same thresholds.
    ''' </summary>
    Public ReadOnly Property LeftLowFilletR As Double
        Get
            Dim R As Double
            If (OutSec.LeftDx2 < 0.001 And OutSec.LeftDy2 > 0.01) Then
                R = OutSec.LeftDy2
            Else
                R = 0
            End If
            Return R
        End Get
    End Property
    Public ReadOnly Property RightLowFilletR As Double
        Get
            Dim R As Double
            If (OutSec.RightDx2 < 0.001 And OutSec.RightDy2 > 0.01) Then
                R = OutSec.RightDy2
            Else
                R = 0
            End If
            Return R
        End Get
    End Property
    ''' <summary>
    ''' As the default property, an instance indexed by an x value returns the height of whichever
    ''' TopLine is current at that x.
    ''' </summary>
    Default Public ReadOnly Property TopYi(ByVal ToLeftSideX As Double) As Double
        Get
            Return TopLine.GetMidYFromX(ToLeftSideX)

        End Get

    End Property
    ''' <summary>
    ''' Scans OutSec.TopPLine, not the TopLine field, for its largest y. The scan starts at -1000,
    ''' so an empty line, or one lying wholly below -1000, returns -1000.
    ''' </summary>
    Public Function MaxTopY() As Double
        Dim TopLine As PLine
        Dim M As Double
        TopLine = OutSec.TopPLine

        M = -1000.0#
        For i As Integer = 0 To TopLine.PtNum - 1
            If M < TopLine.Pt(i).Pt(1) Then
                M = TopLine.Pt(i).Pt(1)
            End If
        Next
        Return M
    End Function
    ''' <summary>
    ''' The left arm tip lies at x = -LeftL and the right tip at x = RightL. The height is read from
    ''' OutSec.TopPLine at that x, and z stays 0.
    ''' </summary>
    Public Function GetLeftArmTopPt() As Double()
        Dim Pt() As Double
        Pt = New Double() {0, 0, 0}
        Pt(0) = -OutSec.LeftL
        Pt(1) = OutSec.TopPLine.GetMidYFromX(Pt(0))
        Return Pt
    End Function
    Public Function GetRightArmTopPt() As Double()
        Dim Pt() As Double
        Pt = New Double() {0, 0, 0}
        Pt(0) = OutSec.RightL
        Pt(1) = OutSec.TopPLine.GetMidYFromX(Pt(0))
        Return Pt
    End Function
    ''' <summary>
    ''' Returns Nothing when LeftD0 is below 0.001. Otherwise the points run outward from the arm
    ''' tip along the top line by LeftD0, then drop LeftH1 and come back, so the underside follows
    ''' the top slope. With LeftL = 5, LeftD0 = 0.5, LeftH1 = 0.2 and a flat top at y = 0, the
    ''' points are (-5, 0), (-5.5, 0), (-5.5, -0.2) and (-5, -0.2).
    ''' </summary>
    Public Function GetLeftLastUnit() As PLine
        Dim Pline As New PLine
        If OutSec.LeftD0 < 0.001 Then Return Nothing
        Pline.PtNum = 4
        Pline.NewPoint(Pline.PtNum)
        Pline.Pt(0) = New Entity.Point
        Pline.Pt(0).Pt(0) = -OutSec.LeftL
        Pline.Pt(0).Pt(1) = TopLine.GetMidYFromX(Pline.Pt(0).Pt(0))
        Pline.Pt(1) = New Entity.Point
        Pline.Pt(1).Pt(0) = Pline.Pt(0).Pt(0) - OutSec.LeftD0
        Pline.Pt(1).Pt(1) = TopLine.GetMidYFromX(Pline.Pt(1).Pt(0))
        Pline.Pt(2) = New Entity.Point
        Pline.Pt(2).Pt(0) = Pline.Pt(1).Pt(0)
        Pline.Pt(2).Pt(1) = Pline.Pt(1).Pt(1) - OutSec.LeftH1

        Pline.Pt(3) = New Entity.Point
        Pline.Pt(3).Pt(0) = Pline.Pt(0).Pt(0)
        Pline.Pt(3).Pt(1) = Pline.Pt(0).Pt(1) - OutSec.LeftH1
        Return Pline
    End Function
    ''' <summary>
    ''' This and the low point skip the LeftD0 check, so with LeftD0 = 0 they sit at the arm tip
    ''' itself.
    ''' </summary>
    Public Function GetLeftLastUnitTopPt() As Double()
        Dim Pt() As Double
        Pt = New Double() {0, 0, 0}
        Pt(0) = -OutSec.LeftL - OutSec.LeftD0
        Pt(1) = TopLine.GetMidYFromX(Pt(0))
        Return Pt

    End Function
    Public Function GetLeftLastUnitLowPt() As Double()
        Dim Pt() As Double
        Pt = New Double() {0, 0, 0}
        Pt(0) = -OutSec.LeftL - OutSec.LeftD0
        Pt(1) = TopLine.GetMidYFromX(Pt(0)) - OutSec.LeftH1
        Return Pt
    End Function
    ''' <summary>
    ''' Mirrors GetLeftLastUnit, stepping outward in +x by RightD0 and down by RightH1.
    ''' </summary>
    Public Function GetRightLastUnit() As PLine
        Dim Pline As New PLine
        If OutSec.RightD0 < 0.001 Then Return Nothing
        Pline.PtNum = 4
        Pline.NewPoint(Pline.PtNum)
        Pline.Pt(0) = New Entity.Point
        Pline.Pt(0).Pt(0) = OutSec.RightL
        Pline.Pt(0).Pt(1) = TopLine.GetMidYFromX(Pline.Pt(0).Pt(0))
        Pline.Pt(1) = New Entity.Point
        Pline.Pt(1).Pt(0) = Pline.Pt(0).Pt(0) + OutSec.RightD0
        Pline.Pt(1).Pt(1) = TopLine.GetMidYFromX(Pline.Pt(1).Pt(0))
        Pline.Pt(2) = New Entity.Point
        Pline.Pt(2).Pt(0) = Pline.Pt(1).Pt(0)
        Pline.Pt(2).Pt(1) = Pline.Pt(1).Pt(1) - OutSec.RightH1
        Pline.Pt(3) = New Entity.Point
        Pline.Pt(3).Pt(0) = Pline.Pt(0).Pt(0)
        Pline.Pt(3).Pt(1) = Pline.Pt(0).Pt(1) - OutSec.RightH1
        Return Pline
    End Function
    Public Function GetRightLastUnitTopPt() As Double()
        Dim Pt() As Double
        Pt = New Double() {0, 0, 0}
        Pt(0) = OutSec.RightL + OutSec.RightD0
        Pt(1) = TopLine.GetMidYFromX(Pt(0))
        Return Pt
    End Function
    ''' <summary>
    ''' Gives the outer low point of the right end unit, RightH1 under the top line at x = RightL +
    ''' RightD0.
    ''' </summary>
    Public Function GetRightLastUnitLowPt() As Double()
        Dim Pt() As Double
        Pt = New Double() {0, 0, 0}
        Pt(0) = OutSec.RightL + OutSec.RightD0
        Pt(1) = TopLine.GetMidYFromX(Pt(0)) - OutSec.RightH1
        Return Pt
    End Function

End Class
