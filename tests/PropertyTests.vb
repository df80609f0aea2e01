Imports Geometry

Public Class PropertyTests
    ''' <summary>
    ''' A negative B2, the default, makes a rectangle by copying B1; the part spans Y1 to Y2, with
    ''' width B1 at Y1 and B2 at Y2.
    ''' </summary>
    Private Shared Function Box(ByVal Y1 As Double, ByVal Y2 As Double, ByVal B1 As Double, Optional ByVal B2 As Double = -1) As Trapezoid
        Return New Trapezoid With {.Y1 = Y1, .Y2 = Y2, .B1 = B1, .B2 = If(B2 < 0, B1, B2)}
    End Function

    <Fact>
    Public Sub TrapezoidsAddTheirOwnAndTransferMoments()
        ' A 2 by 1 rectangle has IZ = 2·1³/12 = 1/6 and Iy = 1·2³/12 = 2/3, both about its own
        ' centroid at height 0.5.
        Dim One As DataSec = SecProperty.GetSecProperty({Box(0, 1, 2)})
        Assert.Equal({2.0, 0.5}, {One.A, One.Y0})
        Assert.Equal(1 / 6, One.IZ, 9)
        Assert.Equal(2 / 3, One.Iy, 9)
        ' Stacking a second rectangle moves the centroid to 1, and each part adds its own 1/6 plus
        ' a transferred 2·0.5² = 0.5, so IZ = 2·(1/6 + 0.5) = 16/12.
        Dim Two As DataSec = SecProperty.GetSecProperty({Box(0, 1, 2), Box(1, 2, 2)})
        Assert.Equal({4.0, 1.0}, {Two.A, Two.Y0})
        Assert.Equal(16 / 12, Two.IZ, 9)
    End Sub

    <Fact>
    Public Sub PartsWithNegativeSignAreTakenAway()
        ' The 4 by 2 box has A = 8 and IZ = 8/3, and the 2 by 1 hole centred at height 1 has A = 2
        ' and IZ = 1/6, so the net section is 6 about height 1 with IZ = 8/3 − 1/6 = 2.5.
        Dim Outer As DataSec = SecProperty.GetSecProperty({Box(0, 2, 4)})
        Dim Hole As DataSec = SecProperty.GetSecProperty({Box(0.5, 1.5, 2)})
        Hole.Sign = -1
        Dim Net As DataSec = SecProperty.CombineSecProperty({Outer, Hole})
        Assert.Equal({6.0, 1.0}, {Net.A, Net.Y0})
        Assert.Equal(2.5, Net.IZ, 9)
        ' The combined list flags each trapezoid by the part it came from, so recomputing from the
        ' list alone subtracts the hole again.
        Assert.Equal({False, True}, Net.Trapezoids.Select(Function(t) t.Negative).ToArray())
        Assert.Equal(Net.A, SecProperty.GetSecProperty(Net.Trapezoids).A, 9)
        ' The parts themselves are left as they were.
        Assert.Equal(2.0, SecProperty.GetSecProperty(Hole.Trapezoids).A, 9)
        Dim Right As DataSec = SecProperty.GetSecProperty({New Trapezoid With {.X0 = 1, .Y2 = 1, .B1 = 2, .B2 = 2}})
        ' Combining a part with itself keeps the horizontal centroid at the part's X0.
        Assert.Equal(1.0, SecProperty.CombineSecProperty({Right, Right}).X0, 9)

        ' With True the middle section takes the mean of the two inputs: area (8 + 4)/2 = 6 and
        ' first width (4 + 2)/2 = 3.
        Dim Mid As DataSec = SecProperty.GetMidSection(Outer, SecProperty.GetSecProperty({Box(0, 2, 2)}), True)
        Assert.Equal(6.0, Mid.A)
        Assert.Equal(3.0, Mid.Trapezoids(0).B1)
    End Sub

    <Fact>
    Public Sub SectionsAreChosenByType()
        Dim P As New SecProperty With {.SecM = New DataSec With {.A = 1}, .SecH = New DataSec With {.A = 2},
            .SecJ = New DataSec With {.A = 3}, .SecN = New DataSec With {.A = 4}}
        Assert.Equal({1.0, 2.0, 3.0, 4.0}, {SectionType.毛截面, SectionType.换算截面, SectionType.净截面, SectionType.纯钢筋截面}.Select(Function(t) P.GetSection(t).A))
    End Sub

    <Fact>
    Public Sub CreepAndShrinkageFollowHumidityAndStrength()
        Dim Sec As New DataSec With {.A = 6, .PerimeterU = 20}
        Dim C50 As New Material.Concrete With {.fcuk = 50, .fk = 32.4}
        ' Creep and shrinkage for area 6, perimeter 20 and humidity 80; GetKcs(50, 100), whose
        ' first argument is below its second, gives zero.
        Dim S As ShrinkCreep = SecProperty.GetShrinkCreep(Sec, 80, C50)
        Assert.Equal(1.26531818, S.GetFai(1028, 28), 6)
        Assert.Equal(0.0000543776, S.GetKcs(100, 0), 9)
        Assert.Equal(0.0, S.GetKcs(50, 100), 12)
        ' A requested humidity of 60 is held as 55, and the drier air raises both the creep factor
        ' and the shrinkage strain.
        Dim Dry As ShrinkCreep = Sec.GetShrinkCreep(60, C50)
        Assert.Equal(55.0, Dry.RH)
        Assert.Equal(1.69117034, Dry.GetFai(1028, 28), 6)
        Assert.Equal(0.0000927927, Dry.GetKcs(100, 0), 9)
        ' Raising fk from 32.4 to 50 lowers both values.
        C50.fk = 50
        Dim Strong As ShrinkCreep = SecProperty.GetShrinkCreep(Sec, 80, C50)
        Assert.Equal(1.01856149, Strong.GetFai(1028, 28), 6)
        Assert.Equal(0.0000437731, Strong.GetKcs(100, 0), 9)
    End Sub

    <Fact>
    Public Sub EffectiveWidthBlendsTheTablesAlongASpan()
        Using P As New Project()
            Dim W As New ValidWidth(P.ItemPath)
            W.NewPf() : W.NewPs()
            Dim One As Data = P.WriteGirder("26")
            ' Results scale with the width argument: 3.65 = 5 × 0.73 at the middle of the single
            ' 26 m span, and at x = 3 the ratio is the mean of the one at 0.5 and 0.73.
            Assert.Equal(1.0, W.GetKB(One, 1, 13), 9)
            Assert.Equal(3.65, W.GetKB(One, 5, 13), 9)
            Assert.Equal(5 * 0.459259259, W.GetKB(One, 5, 0.5), 6)
            Assert.Equal(5 * (0.459259259 + 0.73) / 2, W.GetKB(One, 5, 3), 6)
            Dim Three As Data = P.WriteGirder("20,20,20")
            Assert.Equal(0.976496, W.GetKB(Three, 1, 10), 6)
            Assert.Equal(3 * 0.631481481, W.GetKB(Three, 3, 30), 6)
            ' Near a middle span's start LC is 0.2 of the span, and over S = 0.1 · 20 Ps blends into Pf.
            Assert.Equal(3 * (0.148 + (0.247 - 0.148) * 0.05 / 2), W.GetKB(Three, 3, 20.05), 9)
            Dim Two As Data = P.WriteGirder("20,20")
            Assert.Equal({1.774105, 1.531229, 2.01698}, {19.5, 20, 21}.Select(Function(x) Math.Round(W.GetKB(Two, 4, x), 6)))
        End Using
    End Sub

    <Fact>
    Public Sub MidPointsOfPolylinePieces()
        Dim Pts() As Entity.Point = {New Entity.Point With {.Pt = {0, 0, 0}}, New Entity.Point With {.Pt = {4, 0, 0}}, New Entity.Point With {.Pt = {4, 3, 0}}}
        ' GetMidPoint returns the middle of the polyline piece the given point lies on or next to:
        ' (2, 0, 0) for the first piece and (4, 1.5, 0) for the second.
        Assert.Equal(New Double() {2, 0, 0}, GetMidPoint(Pts, {1, 0, 0}))
        Assert.Equal(New Double() {4, 1.5, 0}, GetMidPoint(Pts, {4.2, 2, 0}))
        Assert.Equal(1.5, GetMidPointY(Pts, 1))
        Assert.Equal(5.0, GetMidPointY(Pts, 5))
        Assert.Equal(2.0, GetMidPointX(Pts, 3))
    End Sub
End Class
