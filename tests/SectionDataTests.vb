''' <summary>
''' Checks how outer section, deck, web, diaphragm and width files are written, read back, compared
''' and interpolated, and how many messages bad or missing input raises, as counted by Answering.
''' Each test that touches files builds a fresh Project folder. The inner tests write deck and web
''' data under the same name, so the two can be read and compared as a pair.
''' </summary>
Public Class SectionDataTests
    <Fact>
    Public Sub OuterSectionRoundTripsWithItsDeckLine()
        Using P As New Project()
            Dim O As OutSectionData = P.Reread(P.Outer())
            Assert.Equal({6.0, 2.5, 0.3, 0.2}, {O.LeftL, O.RightD1, O.LeftH2, O.Righti1})
            Assert.Equal({"0.02,-0.02", "6,6"}, {O.iInputed, O.ixInputed})
            ' TopXi accumulates the lengths "6,6" from the left edge, and the deck line falls
            ' 0.02·6 = 0.12 from the crown at 0 to each edge at ±6.
            Assert.Equal(New Double() {0, 6, 12}, O.TopXi)
            Dim Top As Entity.PLine = O.TopPLine
            Assert.Equal({-6.0, -0.12, 6.0, -0.12}, {Top.Pt(0).Pt(0), Math.Round(Top.Pt(0).Pt(1), 9), Top.Pt(2).Pt(0), Math.Round(Top.Pt(2).Pt(1), 9)})
            Assert.Equal(0.0, O.GetTopY(), 9)
            ' The webs stand 6 − 2.5 = 3.5 from the centre; the left web top is the 0.07 the slope
            ' drops over 3.5, plus a further 0.5, below the crown.
            Assert.Equal(-0.57, O.GetLeftWebTopPt()(1), 9)
            Assert.Equal(3.5, O.GetRightWebTopPt()(0), 9)
            ' With web slope 0.2 the web falls from −0.57 to −2, 1.43 in all, and moves in 0.286
            ' to −3.214, so the bottom is 2·3.214 = 6.428 wide.
            Assert.Equal({-3.214, -2.0}, O.GetLeftWebLowPt(2).Take(2).Select(Function(v) Math.Round(v, 3)))
            Assert.Equal(6.428, O.GetBottomWideth(2), 9)
            ' The three lengths add up to D1 = 2.5 in both cases: 1 + 1.5 + 0, then −0.5 + 2.5 +
            ' 0.5 after Dx1 becomes 0.5 and D2 becomes 0.
            Assert.Equal({1.0, 1.5, 0.0}, {O.LeftL1, O.LeftL2, O.LeftL3})
            O.RightDx1 = 0.5 : O.RightD2 = 0
            Assert.Equal({-0.5, 2.5, 0.5}, {O.RightL1, O.RightL2, O.RightL3})
        End Using
    End Sub

    <Fact>
    Public Sub OuterSectionMessages()
        Using P As New Project()
            Dim Missing As New OutSectionData(P.ItemPath, "B1", "S9")
            ' A section file that does not exist gives one message, and GetTopY then returns
            ' −1000.
            Assert.Equal(1, Answering(Sub() Missing.Input()))
            Assert.Equal(-1000.0, Missing.GetTopY())
            Dim Steep As OutSectionData = P.Outer()
            Steep.iInputed = "0.2,-0.02"
            Dim R As OutSectionData = Nothing
            ' A slope of 0.2 gives one message on reading, yet it stays in Topi(1), the first
            ' slope.
            Assert.Equal(1, Answering(Sub() R = P.Reread(Steep)))
            Assert.Equal(0.2, R.Topi(1))
        End Using
    End Sub

    ''' <summary>
    ''' The failing cases are a slope that is not a number, one length for two slopes, and empty
    ''' text.
    ''' </summary>
    <Theory>
    <InlineData("0.02,-0.02", "6,6", False)>
    <InlineData("0.02,x", "6,6", True)>
    <InlineData("0.02,-0.02", "12", True)>
    <InlineData("", "", True)>
    Public Sub SlopeTextIsParsed(ByVal Slopes As String, ByVal Lengths As String, ByVal Fails As Boolean)
        Dim Topi() As Double = Nothing, TopXi() As Double = Nothing, Err As Boolean
        OutSectionData.GetTopi(Slopes, Lengths, Topi, TopXi, Err)
        Assert.Equal(Fails, Err)
        If Not Fails Then Assert.Equal(New Double() {0.02, -0.02}, Topi)
    End Sub

    <Fact>
    Public Sub MidSlopesFollowTheWidthRatios()
        Dim O As New OutSectionData
        ' A break point takes the slope of the piece that ends there.
        Assert.Equal({0.02, 0.02, -0.02}, {3, 6, 12}.Select(Function(x) O.GetMidTopi({0, 0.02, -0.02}, {0, 6, 12}, x)))
        Dim Midi() As Double = Nothing, MidXi() As Double = Nothing
        ' The merged break points keep the first section's 0, 6 and 12 and add the second's 3
        ' after them, unsorted.
        O.GetMidTopi(0, {0, 0.02, -0.02}, {0, 6, 12}, 20, {0, 0.02, -0.02}, {0, 3, 12}, 10, 12, Midi, MidXi)
        Assert.Equal({0.0, -0.02, 0.02}, {Midi(1), Midi(2), Midi(3)}.Select(Function(v) Math.Round(v, 9)))
        Assert.Equal(New Double() {0, 6, 12, 3}, MidXi.Take(4))
    End Sub

    <Fact>
    Public Sub SectionsCompareOnBothSides()
        Using P As New Project()
            ' TheSame checks the right side too: changing only RightH3 is enough to tell two
            ' sections apart.
            Assert.True(OutSectionData.TheSame(P.Outer(), P.Outer()))
            Dim Other As OutSectionData = P.Outer()
            Other.RightH3 = 0.6
            Assert.False(OutSectionData.TheSame(P.Outer(), Other))
        End Using
    End Sub

    <Fact>
    Public Sub DeckAndWebFilesRoundTripSideBySide()
        Using P As New Project()
            P.WriteInner("N1", 2, 0.3, 0.25, {0.5, 0.4, 0.5})
            Dim D As New DeckData(P.ItemPath, "B1", "N1"), W As New WebData(P.ItemPath, "B1", "N1")
            D.Input() : W.Input()
            Assert.Equal({2S, 2S}, {D.BoxNum, W.BoxNum})
            Assert.Equal({0.3, 0.2, 0.25}, {D.BottomDx, D.BottomDy, D.BottomH})
            Assert.Equal(New Double() {0.3, 0.3}, D.RTopH)
            Assert.Equal(New Double() {0.5, 0.4, 0.5}, W.WebH)
            ' Deck and web pairs compare as one, and a change to the middle web's thickness alone
            ' makes them differ.
            Assert.True(DeckData.TheSame(D, P.Deck("X", 2, 0.3, 0.25), W, P.Webs("X", {0.5, 0.4, 0.5}, {0, 0, 0})))
            Assert.False(DeckData.TheSame(D, D, W, P.Webs("X", {0.5, 0.45, 0.5}, {0, 0, 0})))
            Assert.True(D.TopCharmferExists(5))
            Assert.True(D.LowCharmferExists)
            ' Zeroing the second cell's left top chamfer height and the bottom chamfer height
            ' turns both checks false.
            D.LTopDY(1) = 0 : D.BottomDy = 0
            Assert.False(D(9))
            Assert.False(D.LowCharmferExists)
        End Using
    End Sub

    <Fact>
    Public Sub MissingInnerFilesGiveTheirMessages()
        Using P As New Project()
            Assert.Equal(2, Answering(Sub()
                                          ' Each missing file, the deck and the web, gives one
                                          ' message.
                                          Call New DeckData(P.ItemPath, "B1", "N9").Input()
                                          Call New WebData(P.ItemPath, "B1", "N9").Input()
                                      End Sub))
        End Using
    End Sub

    <Fact>
    Public Sub FilesThatCannotBeWrittenOrReadGiveTheirMessages()
        Using P As New Project()
            Dim Nowhere As String = P.ItemPath & "无/"
            ' The folder 无 is never created, so each of the six writes fails and gives one
            ' message.
            Assert.Equal(6, Answering(Sub()
                                          Call New OutSectionData(Nowhere, "B1", "S1").Write()
                                          Call New DeckData(Nowhere, "B1", "N1").Write()
                                          Call New WebData(Nowhere, "B1", "N1").Write()
                                          Call New GridData(Nowhere, "B1", "G1").Write()
                                          Call New WidthData(Nowhere, "B1", "3").Write()
                                          Call New SecData(Nowhere, "B1", "M1").WriteSec(New SecData.SectionData, True)
                                      End Sub))
            P.WriteInner("N1", 2, 0.3, 0.25, {0.5, 0.4, 0.5})
            Dim Deck As New DeckData(P.ItemPath, "B1", "N1"), Web As New WebData(P.ItemPath, "B1", "N1")
            For Each Name As String In {Deck.FileName, Web.FileName}
                ' Cutting each file to its first 40 bytes makes each read fail with one message.
                File.WriteAllBytes(Name, File.ReadAllBytes(Name).Take(40).ToArray())
            Next
            Assert.Equal(2, Answering(Sub()
                                          Deck.Input()
                                          Web.Input()
                                      End Sub))
        End Using
    End Sub

    <Fact>
    Public Sub WidthDataRoundTripsWithItsTotals()
        Using P As New Project()
            Dim W As New WidthData(P.ItemPath, "B1", "3") With {.Count = 2, .tB0 = {1, 1}, .tBmL = {0.2, 0.3}, .tBmR = {0.1, 0.1},
                .dB0 = {2, 2}, .dBmL = {0, 0}, .dBmR = {0.5, 0}}
            W.Write()
            Dim R As New WidthData(P.ItemPath, "B1", "3")
            ' The file keeps numbers, not text in the writer's currency format.
            Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Try
                R.Input()
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = Culture
            End Try
            ' TopWidth sums tB0, tBmL and tBmR, 2 + 0.5 + 0.2 = 2.7; LowWidth sums the d arrays, 4
            ' + 0 + 0.5 = 4.5.
            Assert.Equal({2.7, 4.5}, {Math.Round(R.TopWidth, 9), Math.Round(R.LowWidth, 9)})
            Assert.True(WidthData.TheSame(R.Copy(), R))
            ' Copy gives arrays of its own, so editing the copy leaves R unchanged and makes the
            ' two differ.
            Dim C As WidthData = R.Copy()
            C.tB0(0) = 5 : C.tBmR(0) = 5 : C.dBmR(0) = 5
            Assert.Equal({1.0, 0.1, 0.5}, {R.tB0(0), R.tBmR(0), R.dBmR(0)})
            Assert.False(WidthData.TheSame(C, R))
            ' TheSame also compares the totals alone.
            Assert.False(WidthData.TheSame(New WidthData With {.TopWidth = 2, .LowWidth = 4}, New WidthData With {.TopWidth = 2, .LowWidth = 5}))
        End Using
    End Sub
End Class
