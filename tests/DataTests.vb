''' <summary>
''' Writes girder data into a temporary project and reads it back into a fresh Data through Input,
''' so each check compares what is on disk. The checks cover the span, pier, support and height
''' lists derived from that data. Bad or missing input is counted through Answering, which closes
''' each message box as it opens.
''' </summary>
Public Class DataTests
    <Fact>
    Public Sub ConstantDepthGirderRoundTrips()
        Using P As New Project()
            P.WriteGirder("20,20")
            Dim R As New Data(P.ItemPath, "B1")
            R.Input()
            Assert.False(R.NoBeam)
            Assert.Equal(2, R.SpanNum)
            Assert.Equal(40.0, R.SumL)
            Assert.Equal("20+20m", R.SpansCompose)
            Assert.Equal({0.1, 0.1}, {R.LeftGap, R.RightGap})
            ' The end piers sit one gap beyond the girder ends: 0 - 0.1 and 40 + 0.1.
            Assert.Equal(New Double() {-0.1, 20, 40.1}, R.PierCenterX)
            Assert.Equal(New Double() {20}, R.MidPierCenterX)
            Assert.Equal(New Double() {0.1, 0.1}, R.SupportLH)
            Assert.Equal(New Double() {0.2, 0.2}, R.PadStoneRH)
            Assert.Equal(New Double() {0.5, 20, 39.5}, R.GetSupportCenterX())
            Assert.Equal(2.0, R.MaxBeamH)
            ' Saving again keeps the girder's length.
            R.Write()
            Assert.Equal(New Double() {0.5, 20, 39.5}, R.GetSupportCenterX())
        End Using
    End Sub

    <Fact>
    Public Sub VariableDepthSpansComeFromTheirCurves()
        Using P As New Project()
            Dim Curve As New Data.BeamLowCurve With {.A1 = 0.5, .A2 = 10, .A3 = 12, .A4 = 10, .H1 = 2, .H2 = 3, .H3 = 2.5}
            Dim D As New Data(P.ItemPath, "B1") With {.LengthSec = "变高度梁", .SpanNum = 3, .LowCurve = {Curve, Curve, Curve},
                .InputSupportH = "0.1,0.2,0.3,0.4", .InputPadH = "1,2,3,4", .InputGap = "0,0.2"}
            D.Write()
            Dim R As New Data(P.ItemPath, "B1")
            R.Input()
            Assert.Equal(New Double() {32, 33, 32}, R.SpansL)
            Assert.Equal("32+33+32m", R.SpansCompose)
            Assert.Equal(New Double() {10, 48.5, 87}, R.SpecialXi)
            Assert.Equal(3.0, R.MaxBeamH)
            Assert.Equal(New Double() {2, 2, 2.5}, R.BeamLeftH)
            ' Four support heights serve three spans, so span 1 takes the second value on its left
            ' and the third on its right.
            Assert.Equal({0.2, 0.3}, {R.SupportLH(1), R.supportRH(1)})
            Assert.Equal({2.0, 3.0}, {R.PadStoneLH(1), R.PadStoneRH(1)})
            ' A left gap of 0 puts the first pier at 0, and the last pier sits at the span total
            ' 97 plus the right gap 0.2.
            Assert.Equal(New Double() {0, 32, 65, 97.2}, R.PierCenterX)
            ' x = 40 falls in the middle span, 32 to 65, while x = -1, before the start, gives the
            ' first span.
            Assert.Equal(33.0, R.GetSpanLength(40))
            Assert.Equal(32.0, R.GetSpanLength(-1))
        End Using
    End Sub

    <Fact>
    Public Sub PierLabelsFollowTheStartLabel()
        Using P As New Project()
            Dim D As Data = P.WriteGirder("20,20")
            ' Two spans give three piers, numbered on from the label's digits, and a blank label
            ' counts from 0.
            Assert.Equal({"P3", "P4", "P5"}, D.GetPierString("P3"))
            Assert.Equal({"0", "1", "2"}, D.GetPierString(" "))
        End Using
    End Sub

    <Fact>
    Public Sub MissingGirderFileGivesNoBeam()
        Using P As New Project()
            Dim D As New Data(P.ItemPath, "B9")
            Assert.Equal(1, Answering(Sub() D.Input()))
            Assert.True(D.NoBeam)
        End Using
    End Sub

    <Fact>
    Public Sub PadCountMustMatchSupportCount()
        Using P As New Project()
            Dim D As Data = Nothing
            ' Three values against one give exactly one message, and the pier positions are left
            ' unset.
            Assert.Equal(1, Answering(Sub() D = P.WriteGirder("20,20", "0.1,0.1,0.1", "0.2")))
            Assert.Null(D.PierCenterX)
        End Using
    End Sub
End Class
