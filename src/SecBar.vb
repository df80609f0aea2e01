''' <summary>
''' Holds one section's reinforcement as parallel arrays indexed 0 to Count - 1, with a diameter, a
''' bar count and a Y offset per entry, and keeps them in a binary file whose path DataIndex builds.
''' Input and Write use the same record order: Count first, then Diameter, Num and DY for each
''' entry. GetA_Y turns the loaded arrays into steel areas and centroid heights.
''' </summary>
Public Class SecBar

    Public Count As Integer
    Public Diameter() As Integer, Num() As Integer  '断面筋
    Public DY() As Double

    Private ItemPath As String
    Private SecIndex As String
    Private BeamIndex As String

    Public Sub New(ByVal ItemPath As String, ByVal BeamIndex As String, ByVal SecIndex As String)

        Me.ItemPath = ItemPath
        Me.SecIndex = SecIndex
        Me.BeamIndex = BeamIndex

    End Sub

    Public Sub New()

    End Sub

    Public ReadOnly Property DataIndex() As String
        Get
            ' ItemPath is joined with no separator, so it must carry its own trailing one.
            DataIndex = ItemPath & BeamIndex & "\" & SecIndex & "_bar.bin"
        End Get
    End Property

    Public Sub GetA_Y(ByVal BeamH As Double, ByRef CenterYi() As Double, ByRef Area() As Double)
        If Count = 0 Then Area = Nothing : CenterYi = Nothing : Exit Sub

        ReDim Area(Count - 1) : ReDim CenterYi(Count - 1)

        For i As Integer = 0 To Count - 1
            ' For example, Num 4 of Diameter 20 gives 4 × 3.1416 × 400 / 4 / 1000000 = 0.0012566.
            Area(i) = Num(i) * 3.1416 * System.Math.Pow(Diameter(i), 2) / 4 / 1000000
            ' A positive DY is measured up from the bottom at -BeamH, so BeamH 1.2 and DY 0.05
            ' give -1.15. A zero or negative DY is used as it is.
            If DY(i) > 0 Then CenterYi(i) = -BeamH + DY(i) Else CenterYi(i) = DY(i)
        Next
    End Sub

    Public Sub Input()

        ' A missing file leaves Count and the arrays as they were.
        If DataIndex Is Nothing OrElse DataIndex = "" OrElse System.IO.File.Exists(DataIndex) = False Then Exit Sub

        On Error Resume Next

        FileOpen(2, DataIndex, OpenMode.Binary)
        Seek(2, 1)

        FileGetObject(2, Count)

        If Count > 0 Then
            ReDim Diameter(Count - 1)
            ReDim Num(Count - 1)
            ReDim DY(Count - 1)

            For i As Integer = 0 To Count - 1
                FileGetObject(2, Diameter(i))
                FileGetObject(2, Num(i))
                FileGetObject(2, DY(i))
            Next

        End If

        FileClose(2)
    End Sub

    Public Sub Write()

        On Error Resume Next

        FileOpen(3, DataIndex, OpenMode.Binary)

        FilePutObject(3, Count)

        If Count > 0 Then
            For i As Integer = 0 To Count - 1
                FilePutObject(3, Diameter(i))
                FilePutObject(3, Num(i))
                FilePutObject(3, DY(i))
            Next

        End If
        FileClose(3)

    End Sub
End Class
