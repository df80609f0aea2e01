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
    Public Function WriteGirder(ByVal Spans As String, Optional ByVal Beam As String = "B1") As Data
        Dim D As New Data(ItemPath, Beam) With {.LengthSec = "等高度梁", .InputBeamLength = Spans, .InputBeamH = 2,
            .InputSupportH = "0.1", .InputPadH = "0.2", .InputGap = "0.1", .TopWideth = 12, .LeftSupportToSide = 0.5, .RightSupportToSide = 0.5}
        D.Write()
        Return D
    End Function

    ''' <summary>An outer section "S1": arms 2.5 m, deck 12 m wide with cross slopes 0.02,-0.02 over 6,6.</summary>
    Public Function WriteOuter(Optional ByVal Name As String = "S1", Optional ByVal Beam As String = "B1") As OutSectionData
        Dim O As New OutSectionData(ItemPath, Beam, Name) With {.LeftL = 6, .RightL = 6, .LeftD1 = 2.5, .RightD1 = 2.5,
            .LeftD2 = 1, .RightD2 = 1, .LeftH1 = 0.2, .RightH1 = 0.2, .LeftH2 = 0.3, .RightH2 = 0.3, .LeftH3 = 0.5, .RightH3 = 0.5,
            .Lefti1 = 0.2, .Righti1 = 0.2, .iInputed = "0.02,-0.02", .ixInputed = "6,6"}
        O.Write()
        Return O
    End Function

    ''' <summary>One cell: deck chamfers 0.6 by 0.2, plates 0.25 thick, bottom chamfer 0.3 by 0.2, webs 0.5.</summary>
    Public Sub WriteInner(Optional ByVal Name As String = "S1", Optional ByVal Beam As String = "B1")
        Dim D As New DeckData(ItemPath, Beam, Name) With {.BoxNum = 1, .BottomDx = 0.3, .BottomDy = 0.2, .BottomH = 0.25,
            .LTopDX = {0.6}, .LTopDY = {0.2}, .LTopDX2 = {0}, .LTopDY2 = {0}, .LTopH = {0.25},
            .RTopDX = {0.6}, .RTopDY = {0.2}, .RTopDX2 = {0}, .RTopDY2 = {0}, .RTopH = {0.25}}
        D.Write()
        Dim W As New WebData(ItemPath, Beam, Name) With {.BoxNum = 1, .WebH = {0.5, 0.5}, .WebCenterD = {-3, 3}, .WebLineTransition = {0, 0}}
        W.Write()
    End Sub

    ''' <summary>Station files naming section Name at both girder ends, for the given site class.</summary>
    Public Sub WriteStations(ByVal Site As OutSectionSite, ByVal LastPier As Integer, Optional ByVal Name As String = "S1")
        Site.Site.Count = 2
        Site.PierID = {0, LastPier}
        Site.Xk = {"0", "0"}
        Site.Zk = {0, 0}
        Site.Ak = {0, 0}
        Site.SecID = {Name, Name}
        Site.Write()
    End Sub

    ''' <summary>A two-span girder with outer and inner sections at both ends.</summary>
    Public Function WriteWholeGirder() As Data
        Dim D As Data = WriteGirder("20,20")
        WriteOuter()
        WriteInner()
        D.Input()
        WriteStations(New OutSectionSite(D), 2)
        WriteStations(New InSectionSite(D), 2)
        Return D
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Root, True)
    End Sub
End Class
