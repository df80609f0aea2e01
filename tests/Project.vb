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

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Root, True)
    End Sub
End Class
