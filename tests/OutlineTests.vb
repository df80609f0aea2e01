''' <summary>
''' Builds beam cross-section outlines from the project's outer section data and checks their
''' points, corners, fillets, grooves, cell outlines and diaphragm lines. Outline copies the outer
''' data, overwrites the named fields by reflection, rereads it and runs GetOutPLine, so each test
''' changes only what it names. SecInLine takes a finished outline with deck and web data, and
''' GetInPLines must run before its cell lines are read. SecGridLine builds on those cells. Points
''' are compared as 3-decimal text through Pts.
''' </summary>
Public Class OutlineTests
    ''' <summary>
    ''' Takes only the first PtNum points, rounded to 3 decimals and written as "x,y" without
    ''' trailing zeros.
    ''' </summary>
    Private Shared Function Pts(ByVal PL As Entity.PLine) As String()
        Return PL.Pt.Take(PL.PtNum).Select(Function(q) Math.Round(q.Pt(0), 3).ToString("0.###") & "," & Math.Round(q.Pt(1), 3).ToString("0.###")).ToArray()
    End Function

    ''' <summary>The area a closed polyline encloses.</summary>
    Private Shared Function Area(ByVal PL As Entity.PLine) As Double
        ' Uses the shoelace sum over consecutive pairs; because the last point repeats the first,
        ' pairs up to PtNum - 2 close the ring.
        Dim Twice As Double
        For i As Integer = 0 To PL.PtNum - 2
            Twice += PL.Pt(i).Pt(0) * PL.Pt(i + 1).Pt(1) - PL.Pt(i + 1).Pt(0) * PL.Pt(i).Pt(1)
        Next
        Return Math.Abs(Twice) / 2
    End Function

    ''' <summary>The outline of the project's outer section with the named fields changed.</summary>
    Private Shared Function Outline(ByVal P As Project, ByVal ParamArray Changes() As Object) As SecOutLine
        ' Changes come as name, value pairs, and each value must have its field's type; a name
        ' that is not a field makes GetField return Nothing, so SetValue throws.
        Dim O As OutSectionData = P.Outer()
        For i As Integer = 0 To UBound(Changes) Step 2
            GetType(OutSectionData).GetField(CStr(Changes(i))).SetValue(O, Changes(i + 1))
        Next
        Dim S As New SecOutLine(P.Reread(O), 2)
        S.GetOutPLine()
        Return S
    End Function

    <Fact>
    Public Sub PlainSectionGivesAClosedOutline()
        Using P As New Project()
            Dim S As SecOutLine = Outline(P)
            ' The crown is at 0 and the deck falls 0.02 per unit to -0.12 at ±6; the arm tip is
            ' 0.2 deep and the webs reach -2, and the first point repeats to close the outline.
            Assert.Equal({"6,-0.12", "0,0", "-6,-0.12", "-6,-0.32", "-5,-0.4", "-3.5,-0.57", "-3.214,-2",
                          "3.214,-2", "3.5,-0.57", "5,-0.4", "6,-0.32", "6,-0.12"}, Pts(S.OutPLine))
            ' The bottom corner lies on the web line of slope 1 / 0.2.
            Assert.Equal(-5.0, (S.LeftTopCorner(1) - S.LeftLowCorner(1)) / (S.LeftTopCorner(0) - S.LeftLowCorner(0)), 6)
            Assert.Equal(0.0, S.MaxTopY(), 9)
            ' At 3 from the crown, a slope of 0.02 puts the deck 0.06 down.
            Assert.Equal(-0.06, S(3), 9)
            Assert.Null(S.GetLeftLastUnit())
        End Using
    End Sub

    <Fact>
    Public Sub ArmEdgesAreStraightConcaveOrConvex()
        Using P As New Project()
            Dim Concave As SecOutLine = Outline(P, "LeftSideDx", 0.3, "LeftSideDy", 0.1)
            ' The concave edge steps down under its first point, then runs out to the tip's foot.
            Assert.Equal({"-5.7,-0.114", "-5.7,-0.214", "-6,-0.32"}, Pts(Concave.LeftArmSide))
            Dim Convex As SecOutLine = Outline(P, "LeftSideDx", -0.3, "LeftSideDy", 0.1)
            ' The convex edge keeps the step depth out to the tip, adding -6,-0.214, before it
            ' drops to the foot.
            Assert.Equal({"-5.7,-0.114", "-5.7,-0.214", "-6,-0.214", "-6,-0.32"}, Pts(Convex.LeftArmSide))
            ' With a one-way slope the right edge is as deep as the deck line at its own end.
            Dim OneWay As SecOutLine = Outline(P, "RightsideDx", 0.3, "RightsideDy", 0.1, "iInputed", "0.02", "ixInputed", "12")
            ' The deck rises 0.02 × 5.7 = 0.114 at the step, and at 6 the tip foot is 0.12 less
            ' the 0.2 tip, giving -0.08.
            Assert.Equal({"5.7,0.114", "5.7,0.014", "6,-0.08"}, Pts(OneWay.RightArmSide))
            Assert.Contains("6,-0.08", Pts(OneWay.OutPLine))
            ' With no arms the webs rise to the deck ends.
            Dim NoArms As SecOutLine = Outline(P, "LeftD1", 0.0, "RightD1", 0.0)
            ' The webs drop from 0.5 under the deck ends to -2 with slope 5, which is 1.38 over
            ' 0.276.
            Assert.Equal({"6,-0.12", "0,0", "-6,-0.12", "-6,-0.62", "-5.724,-2", "5.724,-2", "6,-0.62", "6,-0.12"}, Pts(NoArms.OutPLine))
            Assert.Equal(6.0, New ForOutLine().GetRightLastArmSide(NoArms.OutSec).Pt1(0))
        End Using
    End Sub

    <Fact>
    Public Sub DripGrooveIsCutUnderItsOwnArm()
        Using P As New Project()
            ' The groove centre lies 0.3 in from the tip, at 5.7, and the window from 5.64 to 5.76
            ' takes in its 0.05 radius plus a margin.
            Dim S As SecOutLine = Outline(P, "RightHalfHoleDiameter", 0.1, "RightHalfHoleToSideX", 0.3)
            Dim Groove = S.OutPLine.Pt.Where(Function(q) q.Pt(0) > 5.64 And q.Pt(0) < 5.76).ToList()
            Assert.NotEmpty(Groove)
            ' A half circle of radius 0.05 about its centre on the underside, to the millimetre the outline keeps.
            Dim C() As Double = ForOutLine.GetRightArmLowArcCenter(S.OutSec)
            Assert.Equal(0.05, Groove.Max(Function(q) q.Pt(1)) - C(1), 3)
            ' No groove was asked for on the left, so no outline point lies around -5.7.
            Assert.DoesNotContain(S.OutPLine.Pt, Function(q) q.Pt(0) < -5.6 And q.Pt(0) > -5.8)
        End Using
    End Sub

    <Fact>
    Public Sub FilletsRoundTheArmRootAndBottomCorner()
        Using P As New Project()
            Dim S As SecOutLine = Outline(P, "LeftDy1", 0.3, "LeftDy2", 0.2)
            Assert.Equal({0.3, 0.2}, {S.LeftTopFilletR, S.LeftLowFilletR})
            Assert.DoesNotContain("-3.5,-0.57", Pts(S.OutPLine))
            Assert.DoesNotContain("-3.214,-2", Pts(S.OutPLine))
            ' The low fillet's centre sits its radius, 0.2, above the bottom at -2.
            Assert.Equal(-1.8, S.LeftLowArcCenter(1), 3)
            ' Counts the outline points that lie within 0.002 of a circle of radius 0.3 about the
            ' given centre.
            Dim Near = Function(C() As Double) S.OutPLine.Pt.Count(Function(q) Math.Abs(Math.Sqrt((q.Pt(0) - C(0)) ^ 2 + (q.Pt(1) - C(1)) ^ 2) - 0.3) < 0.002)
            Assert.True(Near(S.LeftTopArcCenter) >= 3)
            Assert.Null(S.RightTopArcCenter)
        End Using
    End Sub

    <Fact>
    Public Sub LastUnitStripLiesBeyondTheArmTip()
        Using P As New Project()
            Dim S As SecOutLine = Outline(P, "LeftD0", 0.5)
            Dim Strip As Entity.PLine = S.GetLeftLastUnit()
            ' LeftD0 = 0.5 pushes the strip from the tip at -6 out to -6.5, and the strip's outer
            ' edge is 0.2 deep.
            Assert.Equal({-6.0, -6.5, -6.5, -6.0}, Strip.Pt.Select(Function(q) q.Pt(0)))
            Assert.Equal(Strip.Pt(1).Pt(1) - 0.2, Strip.Pt(2).Pt(1), 9)
            Assert.Equal(Strip.Pt(2).Pt, S.GetLeftLastUnitLowPt())
            Assert.Null(S.GetRightLastUnit())
        End Using
    End Sub

    <Fact>
    Public Sub CellsAreOutlinedBetweenTheirWebs()
        Using P As New Project()
            Dim Out As SecOutLine = Outline(P)
            ' Entry 1 of the top chamfer lists gets dx 0 and dy 0.3.
            Dim Deck As DeckData = P.Deck("X", 2, 0.25, 0.25)
            Deck.LTopDX(1) = 0 : Deck.LTopDY(1) = 0.3
            Dim Cells As New SecInLine(Out, Deck, P.Webs("X", {0.5, 0.4, 0.5}, {0, 0, 0}))
            Cells.GetInPLines()
            Assert.Equal(2, Cells.InPLines.Length)
            For Each C As Entity.PLine In Cells.InPLines
                Assert.Equal(C.Pt1, C.Pt2)
                ' Each cell closes on itself, and its floor lies at -1.75, which is 0.25 above the
                ' outline's bottom.
                Assert.Equal(-1.75, C.Pt.Min(Function(q) q.Pt(1)), 3)
            Next
            ' The middle web, 0.4 wide about x = 0, bounds the two cells at -0.2 and 0.2.
            Assert.Equal(-0.2, Cells.InPLines(0).Pt.Max(Function(q) q.Pt(0)), 3)
            Assert.Equal(0.2, Cells.InPLines(1).Pt.Min(Function(q) q.Pt(0)), 3)
            Assert.Equal(0.2, Cells.BoxTopLeftCorner(1).Pt(0), 9)
            Assert.Equal(0.0, Cells.WebCenterLine(1).Pt1(0))
            Assert.Equal({0.0, 0.3}, {Cells(0), Cells(1)})
            Dim Bottom As Entity.Line = Cells.BoxLowMidLine(0)
            Assert.Equal({-1.75, -1.75}, {Math.Round(Bottom.Pt1(1), 9), Math.Round(Bottom.Pt2(1), 9)})
            ' Each chamfer runs between its two edges, its ends as far across and up or down as it is wide and high.
            Dim Low As Entity.Line = Cells.LeftLowCharmferLine(0)
            Assert.Equal({0.3, -0.2}, {Math.Round(Low.Pt2(0) - Low.Pt1(0), 9), Math.Round(Low.Pt2(1) - Low.Pt1(1), 9)})
            Assert.Equal(Low.Pt2, Bottom.Pt1)
            Dim Top As Entity.PLine = Cells.LeftTopCharmferLine(0)
            Assert.Equal({2.0, 0.6, 0.2}, {Top.PtNum, Math.Round(Top.Pt2(0) - Top.Pt1(0), 9), Math.Round(Top.Pt2(1) - Top.Pt1(1), 9)})
            Assert.Equal(Top.Pt2, Cells.BoxTopMidLine(0).Pt1)
            ' The corners' quadrilateral, 3.9635, less the chamfer triangles 0.0599, 0.0636, 0.026 and 0.03.
            Assert.Equal(3.784, Area(Cells.InPLines(0)), 3)
            ' The bottom line stops one chamfer width, 0.3, short of the middle web face at -0.2.
            Assert.Equal(-0.2 - 0.3, Bottom.Pt2(0), 9)
        End Using
    End Sub

    <Fact>
    Public Sub DiaphragmLinesFollowTheCellAndItsHoles()
        Using P As New Project(), Printed As New StringWriter()
            Dim Cells As New SecInLine(Outline(P), P.Deck("X", 1, 0.25, 0.25), P.Webs("X", {0.5, 0.5}, {0, 0}))
            Cells.GetInPLines()
            ' Three holes of 1 by 1, centred at -1.5, 0 and 1.5: the first is square, the second
            ' is chamfered 0.2 by 0.1, and the third has dx 0 with dy 0.2.
            Dim G As New GridData With {.tDy = 0.1, .HoleNum = 3, .HoleCenterX = {-1.5, 0, 1.5}, .LowHy = {0.5, 0.5, 0.5},
                .Width = {1, 1, 1}, .Height = {1, 1, 1}, .HoleTopDx = {0, 0.2, 0}, .HoleTopDy = {0, 0.1, 0.2},
                .HoleLowDx = {0, 0.2, 0}, .HoleLowDy = {0, 0.1, 0.2}}
            Dim Lines As New SecGridLine(Cells, G)
            Dim Chamfer As Entity.PLine = Lines.ChamferLines(0)
            Assert.Equal(Chamfer.Pt1, Chamfer.Pt2)
            Dim Cell As Entity.PLine = Cells.InPLines(0)
            ' The cell's chamfer line runs tDy = 0.1 above the cell floor and between 0.1 and 0.13
            ' in from the cell's right side.
            Assert.Equal(Cell.Pt.Min(Function(q) q.Pt(1)) + 0.1, Chamfer.Pt.Min(Function(q) q.Pt(1)), 3)
            Assert.InRange(Cell.Pt.Max(Function(q) q.Pt(0)) - Chamfer.Pt.Max(Function(q) q.Pt(0)), 0.1, 0.13)
            ' The square hole spans 1 about -1.5 and closes by repeating its first point.
            Assert.Equal({"-2,-0.5", "-1,-0.5", "-1,-1.5", "-2,-1.5", "-2,-0.5"}, Pts(Lines.HoleLines(0)))
            ' Four top and four bottom points and the closing one: nothing beyond the chamfers.
            Assert.Equal(9, Lines.HoleLines(1).PtNum)
            ' The top edge starts 0.2 in from the square corner at -0.5.
            Assert.Contains("-0.3,-0.5", Pts(Lines.HoleLines(1)))
            Dim Round As Entity.PLine = Lines.HoleLines(2)
            ' dx 0 with dy 0.2 gives 21 points, with none at the square corner 1,-0.5.
            Assert.Equal(21, Round.PtNum)
            Assert.DoesNotContain("1,-0.5", Pts(Round))

            Dim Before As TextWriter = Console.Out
            ' Drawing prints to Console, so swapping Out captures the text, and Finally restores
            ' it even if Drawing throws.
            Console.SetOut(Printed)
            Try
                Lines.Drawing()
            Finally
                Console.SetOut(Before)
            End Try
            ' One PLINE line is printed for the cell's chamfer line and one for each of the three
            ' holes.
            Assert.Equal(4, Printed.ToString().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Count(Function(l) l.StartsWith("PLINE")))
        End Using
    End Sub
End Class
