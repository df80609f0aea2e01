''' <summary>A temporary project folder laid out as the host program lays it out for one girder.</summary>
Public Class Project
    Implements IDisposable
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "bs" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Property ItemPath As String
        Get
            Return Root & "/"
        End Get
    End Property

    Public Sub New(Optional ByVal Beam As String = "B1")
        Directory.CreateDirectory(Path.Combine(Root, "箱梁截面", Beam))
        Directory.CreateDirectory(Path.Combine(Root, "共用", "梁", Beam & "_截面"))
        Directory.CreateDirectory(Path.Combine(Root, Beam))
    End Sub

    ''' <summary>A constant-depth girder of the given spans, 2 m deep, gaps 0.1, written with Data.Write.</summary>
    Public Function WriteGirder(ByVal Spans As String, Optional ByVal Supports As String = "0.1", Optional ByVal Pads As String = "0.2") As Data
        Dim D As New Data(ItemPath, "B1") With {.LengthSec = "等高度梁", .InputBeamLength = Spans, .InputBeamH = 2,
            .InputSupportH = Supports, .InputPadH = Pads, .InputGap = "0.1", .TopWideth = 12, .LeftSupportToSide = 0.5, .RightSupportToSide = 0.5}
        D.Write()
        D.Input()
        Return D
    End Function

    ''' <summary>An outer section: arms 2.5 m, deck 12 m wide with cross slopes 0.02,-0.02 over 6,6, webs sloped 0.2.</summary>
    Public Function Outer(Optional ByVal Name As String = "S1") As OutSectionData
        Return New OutSectionData(ItemPath, "B1", Name) With {.LeftL = 6, .RightL = 6, .LeftD1 = 2.5, .RightD1 = 2.5,
            .LeftD2 = 1, .RightD2 = 1, .LeftH1 = 0.2, .RightH1 = 0.2, .LeftH2 = 0.3, .RightH2 = 0.3, .LeftH3 = 0.5, .RightH3 = 0.5,
            .Lefti1 = 0.2, .Righti1 = 0.2, .iInputed = "0.02,-0.02", .ixInputed = "6,6"}
    End Function

    ''' <summary>The outer section as Input leaves it: written, then read back.</summary>
    Public Function Reread(ByVal O As OutSectionData) As OutSectionData
        O.Write()
        Dim R As New OutSectionData(ItemPath, "B1", O.SecID)
        R.Input()
        Return R
    End Function

    ''' <summary>Cells of equal plates (top TopH, bottom BottomH, chamfers 0.6 by 0.2 and 0.3 by 0.2) between webs WebH thick.</summary>
    Public Function Deck(ByVal Name As String, ByVal Boxes As Short, ByVal TopH As Double, ByVal BottomH As Double) As DeckData
        Dim Same = Function(v As Double) Enumerable.Repeat(v, Boxes).ToArray()
        Return New DeckData(ItemPath, "B1", Name) With {.BoxNum = Boxes, .BottomDx = 0.3, .BottomDy = 0.2, .BottomH = BottomH,
            .LTopDX = Same(0.6), .LTopDY = Same(0.2), .LTopDX2 = Same(0), .LTopDY2 = Same(0), .LTopH = Same(TopH),
            .RTopDX = Same(0.6), .RTopDY = Same(0.2), .RTopDX2 = Same(0), .RTopDY2 = Same(0), .RTopH = Same(TopH)}
    End Function

    Public Function Webs(ByVal Name As String, ByVal WebH() As Double, ByVal CenterD() As Double) As WebData
        Return New WebData(ItemPath, "B1", Name) With {.BoxNum = CShort(UBound(WebH)), .WebH = WebH, .WebCenterD = CenterD, .WebLineTransition = New Double(UBound(WebH)) {}}
    End Function

    Public Sub WriteInner(ByVal Name As String, ByVal Boxes As Short, ByVal TopH As Double, ByVal BottomH As Double, ByVal WebH() As Double)
        Deck(Name, Boxes, TopH, BottomH).Write()
        Webs(Name, WebH, New Double(UBound(WebH)) {}).Write()
    End Sub

    ''' <summary>A station file: record i names section Names(i) at offsets Offsets(i) from pier Piers(i).</summary>
    Public Sub WriteStations(ByVal Site As OutSectionSite, ByVal Piers() As Integer, ByVal Offsets() As String, ByVal Names() As String, Optional ByVal Angles() As Double = Nothing)
        Site.Site.Count = Piers.Length
        Site.PierID = Piers
        Site.Xk = Offsets
        Site.Zk = Piers.Select(Function(p) CDbl(p)).ToArray()
        Site.Ak = If(Angles, New Double(UBound(Piers)) {})
        Site.SecID = Names
        Site.Write()
    End Sub

    ''' <summary>Spans 20,20 with section S1 at both ends, outside and inside (one cell, webs 0.5).</summary>
    Public Function WriteWholeGirder() As Data
        Dim D As Data = WriteGirder("20,20")
        Outer().Write()
        WriteInner("S1", 1, 0.25, 0.25, {0.5, 0.5})
        WriteStations(New OutSectionSite(D), {0, 2}, {"0", "0"}, {"S1", "S1"})
        WriteStations(New InSectionSite(D), {0, 2}, {"0", "0"}, {"S1", "S1"})
        Return D
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Root, True)
    End Sub
End Class
