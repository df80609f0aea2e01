Imports Geometry

Public Class SecDataTests
    <Fact>
    Public Sub ShapeGroupsRoundTripInTheirOwnFiles()
        Using P As New Project()
            Dim S As New SecData(P.ItemPath, "B1", "M1")
            Dim Main As New SecData.SectionData With {.GroupNum = 2, .SecType = SecData.SectionType.梯形输入, .ReinforceFile = "R1", .X0 = 1.5, .MaterialID = "C50",
                .Trapezoid = {New Trapezoid With {.Y2 = 1, .B1 = 2, .B2 = 2}, New Trapezoid With {.Y1 = 1, .Y2 = 1.5, .B1 = 2, .B2 = 1}}}
            ' True writes the main group and False the additional group, each in its own file
            ' under the section name M1.
            S.WriteSec(Main, True)
            Dim Add As New SecData.SectionData With {.GroupNum = 1, .SecType = SecData.SectionType.矩形输入,
                .Rectangle = {New Rectangle With {.X0 = -1, .Width = 0.3, .Height = 0.4}}}
            S.WriteSec(Add, False)
            Dim Bars As New SecBar(P.ItemPath, "B1", "R1") With {.Count = 2, .Diameter = {20, 25}, .Num = {4, 2}, .DY = {0.05, -0.1}}
            Bars.Write()

            Dim R As New SecData(P.ItemPath, "B1", "M1")
            R.Input()
            Assert.Equal(SecData.SectionType.梯形输入, R.MainSec.SecType)
            Assert.Equal({"R1", "C50"}, {R.MainSec.ReinforceFile, R.MainSec.MaterialID})
            Assert.Equal(1.5, R.MainSec.X0)
            Assert.Equal(1.0, R.MainSec.Trapezoid(1).B2)
            Assert.Equal(0.4, R.AddSec.Rectangle(0).Height)
            ' Corners are centred on x = 0 whatever X0 is: width 2 at y = 1 spans −1 to 1, and
            ' width 1 at y = 1.5 ends at 0.5.
            Dim Corners As CornerPt = R.GetSecPts(R.MainSec)(1)
            Assert.Equal({-1.0, 1.0, 0.5, 1.5}, {Corners.Pt(0).Pt(0), Corners.Pt(1).Pt(0), Corners.Pt(2).Pt(0), Corners.Pt(2).Pt(1)})
            ' The rectangle's second corner lies at X0 + Width = −1 + 0.3.
            Assert.Equal(0.3, R.GetSecPts(R.AddSec)(0).Pt(1).Pt(0) + 1, 9)
            ' Another section's group files in the same folder are not this section's.
            Call New SecData(P.ItemPath, "B1", "M9").WriteSec(Add, True)
            Assert.Equal(5, R.GetFiles().Length)
            ' Of the five paths GetFiles returns, the third onward must exist on disk.
            Assert.All(R.GetFiles().Skip(2), Sub(f) Assert.True(File.Exists(f)))

            Dim Bar As SecBar = R.GetSecBar()
            Dim Y() As Double = Nothing, A() As Double = Nothing
            ' Four 20 mm bars give 4·π·0.010² = 0.00125664 m²; with height 0.8 the positive DY
            ' 0.05 becomes 0.05 − 0.8 = −0.75, while the negative −0.1 is kept as it is.
            Bar.GetA_Y(0.8, Y, A)
            Assert.Equal(0.00125664, A(0), 9)
            Assert.Equal({-0.75, -0.1}, {Math.Round(Y(0), 9), Y(1)})
        End Using
    End Sub

    <Fact>
    Public Sub DrawnOutlinesSplitIntoSolidsAndHoles()
        Using P As New Project()
            Dim Shape = Function(W As Double, H As Double, Hollow As Boolean)
                            Dim C As CornerPt = New Rectangle With {.Width = W, .Height = H}.GetCornerPt()
                            C.Hollow = Hollow
                            Return C
                        End Function
            Dim S As New SecData(P.ItemPath, "B1", "M2")
            S.WriteSec(New SecData.SectionData With {.GroupNum = 3, .SecType = SecData.SectionType.图形输入,
                .SecPt = {Shape(3, 4, False), Shape(1, 1, True), Shape(1, 2, False)}}, True)
            Dim R As New SecData(P.ItemPath, "B1", "M2")
            R.Input()
            Dim Outs() As CornerPt = Nothing, Ins() As CornerPt = Nothing
            ' The 3 by 4 and 1 by 2 outlines are solid and the 1 by 1 one is hollow, giving two
            ' outer outlines and one inner.
            SecData.GetOut_InSecPts(R.GetSecPts(R.MainSec), Outs, Ins)
            Assert.Equal({2, 1}, {Outs.Length, Ins.Length})
            ' GetOutLinePts picks the 3 by 4 outline, whose top corner is at height 4, and gives
            ' Nothing for Nothing.
            Dim Largest As CornerPt = SecData.GetOutLinePts(Outs)
            Assert.Equal(4.0, Largest.Pt(2).Pt(1))
            Assert.Null(SecData.GetOutLinePts(Nothing))
        End Using
    End Sub
End Class
