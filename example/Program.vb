''' <summary>
''' Plays the host program: Example &lt;projectFolder&gt; &lt;beam&gt; &lt;dialog&gt; opens a dialog on the project,
''' Example &lt;projectFolder&gt; &lt;beam&gt; &lt;x&gt; draws the girder's section at x through Entity.Drawing.
''' </summary>
Module Program
    Sub Main(ByVal Args() As String)
        Dim ItemPath As String = Args(0).TrimEnd("/"c, "\"c) & Path.DirectorySeparatorChar
        Dim Beam As String = Args(1)
        Dim X As Double
        If Double.TryParse(Args(2), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, X) Then
            DrawSection(ItemPath, Beam, X)
            Return
        End If
        ' The host creates these folders for a beam before it opens the dialogs.
        Directory.CreateDirectory(Path.Combine(ItemPath, "箱梁截面", Beam))
        Directory.CreateDirectory(Path.Combine(ItemPath, "共用", "梁", Beam & "_截面"))
        Dim Dialogs As New Dictionary(Of String, Func(Of Form)) From {
            {"箱梁横断面", Function() New 箱梁横断面(ItemPath)}, {"箱梁内腔", Function() New 箱梁内腔(ItemPath)},
            {"有效宽度曲线图", Function() New 有效宽度曲线图(ItemPath)}, {"箱梁纵向", Function() New 箱梁纵向()},
            {"腹板尺寸", Function() New 腹板尺寸()}, {"预留孔洞", Function() New 预留孔洞()}, {"横隔板输入", Function() New 横隔板输入()}}
        Application.Run(Dialogs(Args(2))())
    End Sub

    Private Sub DrawSection(ByVal ItemPath As String, ByVal Beam As String, ByVal X As Double)
        Dim Girder As New Section(ItemPath, Beam)
        If Girder.Size.NoBeam Then Return
        Dim Out As New SecOutLine(Girder.OutSection.GetMidOutSecData(X), Girder.Size.MaxBeamH)
        Out.GetOutPLine()
        Dim Draw As New Entity.Drawing
        Draw.DrawingPLine(Out.OutPLine, False, False, False)
        Dim Deck As DeckData = Girder.InSection.GetMidInSection(X, Girder.InSection.DeckDatas)
        If Deck Is Nothing Then Return
        Dim Cells As New SecInLine(Out, Deck, Girder.InSection.GetMidInSection(X, Girder.InSection.WebDatas))
        Cells.GetInPLines()
        For Each Cell As Entity.PLine In Cells.InPLines
            Draw.DrawingPLine(Cell, False, False, False)
        Next
    End Sub
End Module
