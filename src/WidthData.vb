''' <summary>
''' Holds a beam's widths split into Count segments, each with three top parts (tB0, tBmL, tBmR) and
''' three bottom parts (dB0, dBmL, dBmR), and keeps them in the binary file named by DataIndex. When
''' segments exist, Input rebuilds TopWidth and LowWidth as sums of the parts; otherwise it reads
''' the two totals alone. Write stores the same layout with each value rounded. TheSame compares two
''' instances field by field within 0.001, and Copy makes a duplicate whose arrays are independent
''' of the original.
''' </summary>
Public Class WidthData
    Public ID As Integer
    Public TopWidth As Double
    Public LowWidth As Double
    Public Count As Integer
    Public tB0() As Double       '上翼缘板中部宽度
    Public tBmL() As Double      '上翼缘板变化宽度
    Public tBmR() As Double       '结点上翼缘板变化宽度
    Public dB0() As Double
    Public dBmL() As Double
    Public dBmR() As Double
    Public ItemPath As String
    Dim BeamIndex As String
    Private mFileID As String
    Public Sub New()

    End Sub

    Public Sub New(ByVal ItemPath As String, ByVal BeamIndex As String, ByVal FileID As String)
        Me.ItemPath = ItemPath

        Me.FileID = FileID
        Me.BeamIndex = BeamIndex

    End Sub

    Public Property FileID() As String
        Get
            Return Me.mFileID
        End Get
        Set(ByVal Value As String)
            Me.mFileID = Value

        End Set
    End Property
    Public Function Copy() As WidthData
        ' The arrays are cloned so the copy can change without touching this object. All six must
        ' be allocated, and ID is not carried over.
        Copy = New WidthData(ItemPath, BeamIndex, FileID)
        Copy.Count = Count
        Copy.TopWidth = Me.TopWidth
        Copy.LowWidth = Me.LowWidth
        Copy.tB0 = CType(Me.tB0.Clone, Double())
        Copy.tBmL = CType(Me.tBmL.Clone, Double())
        Copy.tBmR = CType(Me.tBmR.Clone, Double())
        Copy.dB0 = CType(Me.dB0.Clone, Double())
        Copy.dBmL = CType(Me.dBmL.Clone, Double())
        Copy.dBmR = CType(Me.dBmR.Clone, Double())

    End Function
    Public ReadOnly Property DataIndex() As String
        Get
            ' ItemPath is joined without a separator but BeamIndex gets one, so the file is FileID
            ' followed by _vws.bin inside the BeamIndex folder.
            DataIndex = ItemPath & BeamIndex & "\" & FileID & "_vws.bin"
        End Get
    End Property

    Public Shared Function TheSame(ByVal WI As WidthData, _
            ByVal WJ As WidthData) As Boolean
        ' One flag per compared value, 2 + 6 * Count in all, so Count may not exceed 166.
        Dim B(1000) As Boolean
        Dim I, J As Integer

        ' Counts are compared first so the loop can index both objects' arrays up to Count − 1.
        If WI.Count <> WJ.Count Then Return False

        J = 0
        B(J) = Math.Abs(WI.TopWidth - WJ.TopWidth) < 0.001
        J = J + 1
        B(J) = Math.Abs(WI.LowWidth - WJ.LowWidth) < 0.001
        J = J + 1

        For I = 0 To WI.Count - 1
            B(J) = Math.Abs(WI.dB0(I) - WJ.dB0(I)) < 0.001
            J = J + 1
            B(J) = Math.Abs(WI.dBmL(I) - WJ.dBmL(I)) < 0.001
            J = J + 1
            B(J) = Math.Abs(WI.dBmR(I) - WJ.dBmR(I)) < 0.001
            J = J + 1
            B(J) = Math.Abs(WI.tB0(I) - WJ.tB0(I)) < 0.001
            J = J + 1
            B(J) = Math.Abs(WI.tBmL(I) - WJ.tBmL(I)) < 0.001
            J = J + 1
            B(J) = Math.Abs(WI.tBmR(I) - WJ.tBmR(I)) < 0.001
            J = J + 1
        Next
        ' Trimming to the J filled flags keeps unused False slots out of the scan. For Count = 2,
        ' J = 14 and flags 0 to 13 are checked.
        ReDim Preserve B(J - 1)
        TheSame = True
        For I = 0 To UBound(B)
            If Not B(I) Then
                TheSame = False
                Exit Function
            End If
        Next

    End Function
    Public Sub Input()
        On Error Resume Next
        FileOpen(2, DataIndex, OpenMode.Binary)
        Seek(2, 1)
        Dim I As Integer
        Dim TB, LB As Double

        ' Uses the same layout as Write. With Count above 0 the totals are not stored; each is
        ' rebuilt as the sum of its side's three parts over all segments.
        FileGetObject(2, Count)
        If Count > 0 Then
            ReDim tB0(Count - 1)
            ReDim tBmL(Count - 1)
            ReDim tBmR(Count - 1)
            ReDim dB0(Count - 1)
            ReDim dBmL(Count - 1)
            ReDim dBmR(Count - 1)
            For I = 0 To Count - 1
                FileGetObject(2, tB0(I))
                FileGetObject(2, tBmL(I))
                FileGetObject(2, tBmR(I))
                FileGetObject(2, dB0(I))
                FileGetObject(2, dBmL(I))
                FileGetObject(2, dBmR(I))

                TB = TB + tB0(I) + tBmL(I) + tBmR(I)
                LB = LB + dB0(I) + dBmL(I) + dBmR(I)
            Next
            TopWidth = TB
            LowWidth = LB
        Else
            ' With a Count of 0 or less, the file carries only the two totals.
            FileGetObject(2, TopWidth)
            FileGetObject(2, LowWidth)
        End If
        FileClose(2)
    End Sub
    Public Sub Write()
        On Error Resume Next
        Dim I As Integer
        FileOpen(3, DataIndex, OpenMode.Binary)
        ' Order must match Input. Each width is rounded to the millimetre and stored as a Double.
        FilePutObject(3, Count)
        If Count > 0 Then
            For I = 0 To Count - 1
                ' FormatCurrency uses the current culture's currency format, and CDbl parses it
                ' back under that same culture.
                FilePutObject(3, CDbl(FormatCurrency(tB0(I), 3)))
                FilePutObject(3, CDbl(FormatCurrency(tBmL(I), 3)))
                FilePutObject(3, CDbl(FormatCurrency(tBmR(I), 3)))
                FilePutObject(3, CDbl(FormatCurrency(dB0(I), 3)))
                FilePutObject(3, CDbl(FormatCurrency(dBmL(I), 3)))
                FilePutObject(3, CDbl(FormatCurrency(dBmR(I), 3)))
            Next
        Else
            FilePutObject(3, CDbl(FormatCurrency(TopWidth, 3)))
            FilePutObject(3, CDbl(FormatCurrency(LowWidth, 3)))
        End If
        FileClose(3)
        If Err.Number <> 0 Then MsgBox(DataIndex & " 宽度数据保存失败：" & Err.Description)

    End Sub
End Class
