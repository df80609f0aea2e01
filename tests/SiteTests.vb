''' <summary>
''' Builds girders in a temporary Project and checks how station files place sections along them.
''' Each record's offsets from its pier give positions, the positions are sorted, and outer and
''' inner sections between stations are interpolated. Section reads the whole girder at once, while
''' OutSectionSite, InSectionSite and GridSite are each read alone after GetDatas or Input.
''' </summary>
Public Class SiteTests
    <Fact>
    Public Sub SectionReadsTheWholeGirder()
        Using P As New Project()
            Dim D As Data = P.WriteWholeGirder()
            P.WriteInner("S2", 2, 0.35, 0.45, {0.7, 0.4, 0.7})
            P.WriteStations(New InSectionSite(D), {0, 1, 2}, {"0", "0", "0"}, {"S1", "S1", "S2"})
            Dim G As New GridData(P.ItemPath, "B1", "G1") With {.Thickness = 0.4}
            G.Write()
            P.WriteStations(New GridSite(D), {1}, {"0"}, {"G1"})
            Dim H As New Holes(P.ItemPath, "B1") With {.WindHoleYSTR = "1.2,2.4", .WaterHoleDiameter = 0.1}
            H.WriteData()

            Dim S As New Section(P.ItemPath, "B1")
            ' Two 20 m spans make 40 in total, and index 2 of the inner data is the S2 station at
            ' pier 2.
            Assert.Equal(40.0, S.Size.SumL)
            Assert.Equal(6.0, S.OutSection.Datas(1).LeftL)
            Assert.Equal(0.3, S.InSection.DeckDatas(2).BottomDx)
            Assert.Equal(0.45, S.InSection.DeckDatas(2).BottomH)
            Assert.Equal(0.4, S.InSection.WebDatas(2).WebH(1))
            ' The diaphragm at pier 1 sits at x = 20, the end of the first span.
            Assert.Equal(20.0, S.Grids.Datas(0).X0)
            Assert.Equal({1.2, 2.4, 0.1}, {S.Holes.WindHoleY1, S.Holes.WindHoleY2, S.Holes.WaterHoleDiameter})
            ' Stations with equal cell counts share a web group: the one-cell S1 at x = 0 and 20,
            ' and the two-cell S2 at 40.
            Assert.Equal(2, S.WebGroup.Length)
            Assert.Equal({1, 2}, S.WebGroup.Select(Function(w) w.BoxNum))
            Assert.Equal(New Double() {0, 20}, S.WebGroup(0).CenterX)
            Assert.Equal(New Double() {40}, S.WebGroup(1).CenterX)
        End Using
    End Sub

    <Fact>
    Public Sub StationsAreSortedByPosition()
        Using P As New Project()
            Dim D As Data = P.WriteGirder("20,20")
            ' The records are written out of order. Pier 1 with offsets −1 and 1 gives 19 and 21,
            ' and angles are given in degrees, 30° being π/6.
            P.WriteStations(New OutSectionSite(D), {1, 0}, {"-1,1", "0"}, {"S2", "S1"}, {30, 0})
            Dim Site As New OutSectionSite(D)
            Site.Input()
            Assert.True(Site.OutSectionFile)
            Assert.Equal(New Double() {0, 19, 21}, Site.Site.Xi)
            Assert.Equal(New String() {"S1", "S2", "S2"}, Site.Site.FileIndex)
            ' Centre heights come from Zk, which here holds the pier numbers.
            Assert.Equal(New Double() {0, 1, 1}, Site.Site.CenterZ)
            Assert.Equal(Math.PI / 6, Site.Site.Angle(2), 6)
            ' Between 0 at x = 0 and 1 at x = 19, the height at 9.5 is 9.5/19 = 0.5.
            Assert.Equal(0.5, Site.GetSectionCenterToLine(9.5), 9)
        End Using
    End Sub

    <Fact>
    Public Sub RecordsWithSeveralOffsetsGiveOnePositionEach()
        Using P As New Project()
            Dim D As Data = P.WriteGirder("20,20")
            P.Outer().Write()
            P.WriteInner("S1", 1, 0.25, 0.25, {0.5, 0.5})
            Call New GridData(P.ItemPath, "B1", "G1") With {.Thickness = 0.4}.Write()
            P.WriteStations(New OutSectionSite(D), {0, 1, 2}, {"0", "-1,1", "0"}, {"S1", "S1", "S1"})
            P.WriteStations(New InSectionSite(D), {0, 1, 2}, {"0", "-1,1", "0"}, {"S1", "S1", "S1"})
            P.WriteStations(New GridSite(D), {1}, {"-5,5"}, {"G1"})
            Dim S As New Section(P.ItemPath, "B1")
            ' Each offset on pier 1 gives a position, so outer sections, decks and webs each have
            ' four stations, and the diaphragm offsets ±5 give 15 and 25.
            Assert.Equal(New Double() {0, 19, 21, 40}, S.OutSection.Datas.Select(Function(o) o.X0))
            Assert.Equal(New Double() {0, 19, 21, 40}, S.InSection.Datas.Select(Function(o) o.X0))
            Assert.Equal(New Double() {0, 19, 21, 40}, S.InSection.WebDatas.Select(Function(o) o.X0))
            Assert.Equal(New Double() {15, 25}, S.Grids.Datas.Select(Function(g) g.X0))
            ' Centre heights are the pier numbers: 1 on the record with two offsets, 2 at the last position.
            Assert.Equal(New Double() {1, 1.5, 2}, {20, 30.5, 40}.Select(Function(x) Math.Round(S.OutSection.GetSectionCenterToLine(x), 9)))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutStationsTheGirderWidthMakesTwo()
        Using P As New Project()
            Dim D As Data = P.WriteGirder("20,20")
            Dim Site As New OutSectionSite(D)
            Site.GetDatas()
            ' With no station file two sections are made, each arm half of the deck width 12.
            Assert.False(Site.OutSectionFile)
            Assert.Equal(2, Site.Datas.Length)
            Assert.Equal({6.0, 6.0, 6.0, 6.0}, {Site.Datas(0).LeftL, Site.Datas(0).RightL, Site.Datas(1).LeftL, Site.Datas(1).RightL})
            Assert.Equal(6.0, Site.GetLeftWidth(20), 9)
            Assert.True(Site.IfTwoArmsBeSame())
        End Using
    End Sub

    <Fact>
    Public Sub OuterSectionIsInterpolatedBetweenStations()
        Using P As New Project()
            Dim D As Data = P.WriteGirder("20,20")
            P.Outer("S1").Write()
            Dim Wide As OutSectionData = P.Outer("S2")
            Wide.LeftL = 8 : Wide.LeftD1 = 3.5 : Wide.Lefti1 = 0.1 : Wide.Lefti2 = 0.02
            Wide.Write()
            P.WriteStations(New OutSectionSite(D), {0, 2}, {"0", "0"}, {"S1", "S2"}, {0, 20})
            Dim Site As New OutSectionSite(D)
            Site.GetDatas()
            Dim M As OutSectionData = Site.GetMidOutSecData(10)
            ' At x = 10, a quarter of the way from S1 to S2: LeftL = 6 + 0.25·2 = 6.5, LeftD1 =
            ' 2.5 + 0.25·1 = 2.75, and the angle is 0.25·20° = 5° = π/36.
            Assert.Equal(6.5, M.LeftL, 9)
            Assert.Equal(2.75, M.LeftD1, 9)
            Assert.Equal(6.0, M.RightL, 9)
            Assert.Equal(Math.PI / 36, M.Angle, 6)
            Assert.Equal(3, M.TopPtNum)
            ' Halfway, at x = 20, LeftL is 7, the left web slope is (0.2 + 0.1)/2 = 0.15, the
            ' bottom slope is half of S2's 0.02, and the angle is 10° = π/18.
            Assert.Equal(7.0, Site.GetLeftWidth(20), 9)
            Assert.Equal(2.5, Site.GetRightArmLength(30), 9)
            ' The longest and shortest left arms are the two stations' 3.5 and 2.5.
            Assert.Equal({3.5, 2.5}, {Site.GetMaxLeftArmLength(), Site.GetMinLeftArmLength()})
            Assert.Equal(New Double() {0.15, 0.2}, Site.GetOutWebSlope(20).Select(Function(v) Math.Round(v, 9)))
            Assert.Equal(0.01, Site.GetBottomSlope(20), 9)
            Assert.Equal(Math.PI / 18, Site.GetMidSectionAngle(20), 6)
            Assert.False(Site.IfTwoArmsBeSame())
        End Using
    End Sub

    <Fact>
    Public Sub InnerSectionsFollowStepsAndSpans()
        Using P As New Project()
            Dim D As Data = P.WriteGirder("20,20")
            P.WriteInner("S1", 1, 0.25, 0.25, {0.5, 0.5})
            Dim Wide As DeckData = P.Deck("S2", 2, 0.35, 0.45)
            Wide.BottomDx = 0.5
            Wide.Write()
            P.Webs("S2", {0.7, 0.4, 0.7}, New Double(2) {}).Write()
            ' S2 sits at pier 1 (x = 20) and S1 again 5 mm later, so the inner section steps back
            ' within 0.005 m.
            P.WriteStations(New InSectionSite(D), {0, 1, 1, 2}, {"0", "0", "0.005", "0"}, {"S1", "S2", "S1", "S1"})
            Dim Site As New InSectionSite(D)
            Site.GetDatas()
            Dim Decks() As DeckData = Site.DeckDatas, Webs() As WebData = Site.WebDatas
            ' At x = 10 the values lie halfway between S1 and S2: bottom 0.35, web 0 (0.5 + 0.7)/2
            ' = 0.6, and web 2, which S1 lacks, 0.35, half of S2's 0.7.
            Assert.Equal(0.35, Site.GetMidInSection(10, Decks).BottomH, 6)
            Assert.Equal(0.45, Site.GetMidInSection(20, Decks).BottomH, 3)
            Assert.Equal(0.25, Site.GetMidInSection(20.005, Decks).BottomH, 3)
            Assert.Equal(2, Site.GetMidInSection(10, Decks).BoxNum)
            Assert.Equal(0.6, Site.GetMidInSection(10, Webs).WebH(0), 6)
            Assert.Equal(0.35, Site.GetMidInSection(10, Webs).WebH(2), 6)

            Assert.Equal(0.35, Site.GetBottomDeckThickness(10), 6)
            Assert.Equal(0.3, Site.GetTopDeckThickness(10), 6)
            Assert.Equal(0.6, Site.GetWebThickness(10, 0), 6)
            Dim Outer As New OutSectionSite(D) With {.Datas = {P.Outer(), P.Outer()}}
            Outer.Datas(1).X0 = 40
            ' With the outer web slope 0.2 the thickness is scaled by √(1 + 0.2²) = √1.04.
            Assert.Equal(0.6 * Math.Sqrt(1.04), Site.GetWebThickness(10, Outer.Datas, True)(0), 6)
            ' The bottom chamfer lengths are √(0.3² + 0.2²) = √0.13 for S1 and √(0.5² + 0.2²) =
            ' √0.29 for S2, averaged at x = 10, as are the widths 0.3 and 0.5 into 0.4.
            Assert.Equal((Math.Sqrt(0.13) + Math.Sqrt(0.29)) / 2, Site.GetBoxLowChamferLength(10), 6)
            Assert.Equal(0.4, Site.GetBoxLowChamferDX(10), 6)
            ' The top chamfer of 0.6 by 0.2 gives √0.4.
            Assert.Equal(Math.Sqrt(0.4), Site.GetBoxTopLeftChamferLength(10)(0), 6)
            Assert.Equal(0.6, Site.GetTopRightChamferDX(30)(0), 6)

            ' GetMidBoxNum(10) gives one cell, though the deck interpolated at x = 10 carries two;
            ' from x = 5 to 30 four deck records are in range.
            Assert.Equal({1, 2, 2}, {Site.GetMidBoxNum(10), Site.GetBoxCount(20.002), Site.GetMaxBoxNum()})
            Assert.Equal(4, Site.GetRangeDeckData(5, 30).Length)
            Dim MaxWeb() As Double = Nothing, MinWeb() As Double = Nothing
            Site.GetMaxMinWebThickness(5, 30, MaxWeb, MinWeb)
            ' Each web starts from its own thickness: web 1 is 0.5 at most, though web 0 reaches 0.55 at x = 5.
            Assert.Equal({0.7, 0.5, 0.5, 0.4}, {MaxWeb(0), MinWeb(0), MaxWeb(1), MinWeb(1)})
        End Using
    End Sub

    <Fact>
    Public Sub DiaphragmsAreCutAtTheBeamEnds()
        Using P As New Project()
            Dim D As Data = P.WriteGirder("20,20")
            Dim G As New GridData(P.ItemPath, "B1", "G1") With {.Thickness = 0.4, .tDx = 0.1, .wDx = 1, .HoleNum = 2,
                .HoleCenterX = {-1, 1}, .LowHy = {0.5, 0.5}, .Width = {1, 1}, .Height = {2, 1}, .HoleTopDx = {0.2, 0}, .HoleTopDy = {0.3, 0}, .HoleLowDx = {0, 0}, .HoleLowDy = {0, 0}}
            G.Write()
            P.WriteStations(New GridSite(D), {0, 1, 2}, {"0", "0", "0"}, {"G1", "G1", "G1"})
            Dim Site As New GridSite(D)
            Site.GetDatas()
            Dim First As GridData = Site.Datas(0)
            ' Hole 1's 1.94 fits 2 less two corner triangles of 0.2·0.3/2, and hole 2 adds its
            ' full 1.
            Assert.Equal(1.94 + 1, First.GetHoleArea(), 9)
            ' The end diaphragms move in by half the 0.4 thickness, to 0.2 and 39.8, and lose the
            ' offsets on the side facing the beam end: rightWDx keeps wDx = 1 at the start but is
            ' 0 at the end.
            Assert.Equal(0.2, First.X0, 9)
            Assert.Equal({0.0, 0.0, 1.0}, {First.LeftWDx, First.LeftTDx, First.rightWDx})
            Assert.Equal(0.0, Site.Datas(2).rightWDx, 9)
            Assert.Equal({GridData.GridSite.StartSide, GridData.GridSite.Middle, GridData.GridSite.EndSide}, Site.Datas.Select(Function(w) w.Site).ToArray())
            ' Only the middle diaphragm is flagged as at a pier centre.
            Assert.Equal({False, True, False}, Site.Datas.Select(Function(w) w.AtPierCenter).ToArray())
            Assert.Equal(New Double() {0.2, 20, 39.8}, Site.GetGridCenterX().Select(Function(v) Math.Round(v, 9)))
        End Using
    End Sub

    <Fact>
    Public Sub ThinDiaphragmGivesItsMessage()
        Using P As New Project()
            Dim G As New GridData(P.ItemPath, "B1", "G1") With {.Thickness = 0.05}
            G.Write()
            Dim R As New GridData(P.ItemPath, "B1", "G1")
            ' A 0.05 thick diaphragm gives one message on reading, yet keeps its thickness.
            Assert.Equal(1, Answering(Sub() R.Input()))
            Assert.Equal(0.05, R.Thickness)
        End Using
    End Sub
End Class
