' Scales a width by a factor read from two tabulated curves, Pf and Ps, each mapping the ratio of
' that width to a span-dependent length onto a factor. GetKB finds where the position falls within
' the beam's spans. It then reads Pf inside a span, Ps outside it, and a linear blend of the two
' across a transition zone at each span end. Both tables must be filled before GetKB or Drawing
' runs, either from the built-in values through NewPf and NewPs or from the binary file through
' Input. Write saves them in the layout Input reads, and Drawing plots both curves over a grid.
Imports Maths.Geometry
Public Class ValidWidth
    Public Pf As GraphTable
    Public Ps As GraphTable
    ''' <summary>
    ''' One curve of Count points, with bi_Li ascending and P the factor at each point. Count must
    ''' match both array lengths because Write and Drawing loop on it.
    ''' </summary>
    Structure GraphTable
        Public Count As Integer
        Public bi_Li() As Double
        Public P() As Double
        Public Function GetMidValue(ByVal BiLi As Double) As Double
            ' Outside the table the end value is returned, so the curve stays flat beyond its
            ' range. Both arrays must be allocated and non-empty.
            If BiLi <= bi_Li(0) Then
                GetMidValue = P(0)
            ElseIf BiLi >= bi_Li(UBound(bi_Li)) Then
                GetMidValue = P(UBound(bi_Li))
            Else
                Dim I As Integer
                Dim x1, x2 As Double
                For I = 0 To UBound(bi_Li) - 1
                    x1 = bi_Li(I)
                    x2 = bi_Li(I + 1)

                    ' The first interval that contains BiLi is used, so an inner table point is
                    ' reached as the right end of the interval before it.
                    If BiLi >= x1 And BiLi <= x2 Then
                        GetMidValue = Maths.Geometry.MidValue(x1, P(I), _
                            x2, P(I + 1), BiLi)
                        Exit For
                    End If
                Next
            End If
        End Function

    End Structure
    Public ItemPath As String
    Public Sub New(ByVal ItemPath As String)
        Me.ItemPath = ItemPath
    End Sub
    Public Sub NewPs()
        Ps = GetTablePs()
    End Sub
    Public Sub NewPf()
        Pf = GetTablePf()
    End Sub
    Public ReadOnly Property DataIndex() As String
        Get
            DataIndex = ItemPath & "Vwd.bin"
        End Get
    End Property
    ''' <summary>
    ''' Bi is the width to scale and Xi the position along the beam. Example: a middle span of
    ''' length 20, Bi = 9 and Xi one unit past the span start give Ltens = 20, S = 2, LC = 12 and
    ''' BiLi = 1. The ratio 0.75 lies past both tables, so Pf gives 0.247 and Ps gives 0.148. Since
    ''' BiLi ≤ S, the two are blended to 0.1975, and the result is 0.1975 × 9 ≈ 1.78.
    ''' </summary>
    Public Function GetKB(ByVal Size As Data, ByVal Bi As Double, ByVal Xi As Double) As Double
        Const FirstSpanRatio As Double = 0.8
        Const LastSpanRatio As Double = 0.8
        Const MiddleSpanRatio As Double = 0.6
        Dim Ltens As Double
        Dim LC As Double
        Dim BiLi As Double
        Dim BiLiP As Double
        Dim S As Double
        Dim tBiLi, PsP As Double
        Dim I As Integer
        ' A single span uses the clear length between supports for both Ltens and LC, sets S to Bi
        ' and measures BiLi from the left support.
        If Size.SpanNum = 1 Then
            Ltens = Size.SumL - Size.LeftSupportToSide - Size.RightSupportToSide
            LC = Ltens
            S = Bi
            BiLi = Xi - Size.LeftSupportToSide
        Else
            For I = 0 To Size.SpanNum - 1
                If Xi >= Size.SpanXI(I) And Xi <= Size.SpanXJ(I) Then
                    BiLi = Xi - Size.SpanXI(I)
                    If I = 0 Then
                        Ltens = Size.SpansL(I) - Size.LeftSupportToSide
                        S = 0.1 * Ltens
                        LC = FirstSpanRatio * Ltens
                        ' On the first span BiLi is measured again from the left support, and S
                        ' widens from 0.1·Ltens to Bi while the point is closer than Bi to that
                        ' support.
                        BiLi = Xi - Size.LeftSupportToSide
                        If BiLi >= Bi Then
                        Else
                            S = Bi
                        End If
                    ElseIf I = Size.SpanNum - 1 Then
                        Ltens = Size.SpansL(I) - Size.RightSupportToSide
                        S = 0.1 * Ltens
                        LC = LastSpanRatio * Ltens
                    Else
                        Ltens = Size.SpansL(I)
                        S = 0.1 * Ltens
                        LC = MiddleSpanRatio * Ltens
                        If Math.Abs(Xi - Size.SpanXI(I)) < 0.1 Or _
                                Math.Abs(Xi - Size.SpanXJ(I)) < 0.1 Then
                            LC = 0.2 * Ltens
                        End If

                        If BiLi > Ltens - Bi Then
                            S = Bi
                        End If
                    End If
                    Exit For
                End If
            Next
        End If

        BiLiP = Bi / LC
        ' Outside the span Ps applies. From 0 to S the factor runs from Ps to Pf, between S and
        ' Ltens − S it is Pf, and over the last S it runs back to Ps. If S exceeds half of Ltens
        ' the middle range is empty.
        If BiLi <= 0 Or BiLi > Ltens Then
            PsP = Ps.GetMidValue(BiLiP)
        ElseIf BiLi > 0 And BiLi <= S Then
            tBiLi = Ps.GetMidValue(BiLiP)
            PsP = Pf.GetMidValue(BiLiP)
            PsP = MidValue(0, tBiLi, S, PsP, BiLi)
        ElseIf BiLi >= S And BiLi < Ltens - S Then
            PsP = Pf.GetMidValue(BiLiP)
        Else
            tBiLi = Pf.GetMidValue(BiLiP)
            PsP = Ps.GetMidValue(BiLiP)
            PsP = MidValue(Ltens - S, tBiLi, Ltens, PsP, BiLi)
        End If
        GetKB = Math.Abs(PsP * Bi)
    End Function
    Public Function MidValue(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, _
    ByVal Y2 As Double, ByVal Xm As Double) As Double

        If Xm < X1 Then
            MidValue = Y1
        ElseIf Xm > X2 Then
            MidValue = Y2
        Else
            ' The 1e-21 only matters when X1 = X2. Xm must then equal X1, so the product is zero
            ' and Y1 is returned instead of a division by zero.
            MidValue = Y1 + (Y2 - Y1) / (X2 - X1 + 0.000000000000000000001) * (Xm - X1)
        End If

    End Function
    Public Sub Drawing()
        Dim D As New Entity.Drawing
        Dim I As Integer
        Dim L As New Entity.Line
        Dim PL As New Entity.PLine
        For I = 0 To 14
            L = New Entity.Line
            L.Pt1(0) = 0
            L.Pt1(1) = I * 0.05
            L.Pt2(0) = 1
            L.Pt2(1) = I * 0.05
            If I - 2 * CInt(I / 2 - 0.1) = 0 Then
                L.Layer = "ThinLine"
            Else
                L.Layer = "DashedLine"
            End If
            D.DrawingLine(L)
        Next
        For I = 0 To 20
            L = New Entity.Line
            L.Pt1(0) = I * 0.05
            L.Pt1(1) = 0
            L.Pt2(0) = I * 0.05
            L.Pt2(1) = 0.7
            If I - 2 * CInt(I / 2 - 0.1) = 0 Then
                L.Layer = "ThinLine"
            Else
                L.Layer = "DashedLine"
            End If
            D.DrawingLine(L)
        Next

        PL = New Entity.PLine
        PL.PtNum = Pf.Count
        PL.NewPoint()
        For I = 0 To Pf.Count - 1
            PL.Pt(I).Pt(0) = Pf.P(I)
            PL.Pt(I).Pt(1) = Pf.bi_Li(I)
        Next
        PL.Layer = "WideLine"
        D.DrawingPLine(PL, False, False, False)
        PL = New Entity.PLine
        PL.PtNum = Ps.Count
        PL.NewPoint()
        For I = 0 To Ps.Count - 1
            PL.Pt(I).Pt(0) = Ps.P(I)
            PL.Pt(I).Pt(1) = Ps.bi_Li(I)
        Next
        PL.Layer = "WideLine"
        D.DrawingPLine(PL, False, False, False)

    End Sub
    ''' <summary>
    ''' Reads, for Pf and then Ps, an Integer count followed by that many bi_Li, P pairs, as Write
    ''' stores them. On Error Resume Next skips any failing step silently. A count of 0 leaves that
    ''' table's arrays unallocated.
    ''' </summary>
    Public Sub Input()
        On Error Resume Next
        ' File number 2 is shared with WidthData.Input, so the two cannot be open together.
        FileOpen(2, DataIndex, OpenMode.Binary)
        Seek(2, 1)

        Dim I As Integer
        Pf = New GraphTable
        FileGetObject(2, Pf.Count)
        If Pf.Count > 0 Then
            ReDim Pf.bi_Li(Pf.Count - 1)
            ReDim Pf.P(Pf.Count - 1)
            For I = 0 To Pf.Count - 1
                FileGetObject(2, Pf.bi_Li(I))
                FileGetObject(2, Pf.P(I))
            Next
        End If

        Ps = New GraphTable
        FileGetObject(2, Ps.Count)
        If Ps.Count > 0 Then
            ReDim Ps.bi_Li(Ps.Count - 1)
            ReDim Ps.P(Ps.Count - 1)
            For I = 0 To Ps.Count - 1
                FileGetObject(2, Ps.bi_Li(I))
                FileGetObject(2, Ps.P(I))
            Next
        End If

        FileClose(2)

    End Sub
    Public Sub Write()
        FileOpen(3, DataIndex, OpenMode.Binary)
        Dim I As Integer
        FilePutObject(3, Pf.Count)
        If Pf.Count > 0 Then
            For I = 0 To Pf.Count - 1
                FilePutObject(3, Pf.bi_Li(I))
                FilePutObject(3, Pf.P(I))
            Next
        End If

        FilePutObject(3, Ps.Count)
        If Ps.Count > 0 Then
            For I = 0 To Ps.Count - 1
                FilePutObject(3, Ps.bi_Li(I))
                FilePutObject(3, Ps.P(I))
            Next
        End If

        FileClose(3)
    End Sub

    ''' <summary>
    ''' Holds 21 points, with the ratio rising from 0.05 to 0.7 and the factor falling from 1.0 to
    ''' 0.247. The ratios ascend, as GetMidValue requires.
    ''' </summary>
    Public Function GetTablePf() As GraphTable
        GetTablePf = New GraphTable
        With GetTablePf
            .Count = 21
            ReDim .bi_Li(20)
            ReDim .P(20)

            .bi_Li(0) = 0.05
            .P(0) = 1.0#
            .bi_Li(1) = 0.08
            .P(1) = 0.95
            .bi_Li(2) = 0.108
            .P(2) = 0.9
            .bi_Li(3) = 0.137
            .P(3) = 0.85
            .bi_Li(4) = 0.165
            .P(4) = 0.8
            .bi_Li(5) = 0.19
            .P(5) = 0.75
            .bi_Li(6) = 0.215
            .P(6) = 0.7
            .bi_Li(7) = 0.24
            .P(7) = 0.65
            .bi_Li(8) = 0.267
            .P(8) = 0.6
            .bi_Li(9) = 0.299
            .P(9) = 0.55
            .bi_Li(10) = 0.339
            .P(10) = 0.5
            .bi_Li(11) = 0.378
            .P(11) = 0.45
            .bi_Li(12) = 0.4
            .P(12) = 0.425
            .bi_Li(13) = 0.423
            .P(13) = 0.4
            .bi_Li(14) = 0.45
            .P(14) = 0.37
            .bi_Li(15) = 0.473
            .P(15) = 0.35
            .bi_Li(16) = 0.5
            .P(16) = 0.333
            .bi_Li(17) = 0.55
            .P(17) = 0.308
            .bi_Li(18) = 0.6
            .P(18) = 0.288
            .bi_Li(19) = 0.65
            .P(19) = 0.268
            .bi_Li(20) = 0.7
            .P(20) = 0.247
        End With
    End Function
    Public Function GetTablePs() As GraphTable
        GetTablePs = New GraphTable
        With GetTablePs
            .Count = 25
            ReDim .bi_Li(24)
            ReDim .P(24)

            .bi_Li(0) = 0.05
            .P(0) = 1.0#
            .bi_Li(1) = 0.052
            .P(1) = 0.95
            .bi_Li(2) = 0.058
            .P(2) = 0.9
            .bi_Li(3) = 0.066
            .P(3) = 0.85
            .bi_Li(4) = 0.076
            .P(4) = 0.8
            .bi_Li(5) = 0.088
            .P(5) = 0.75
            .bi_Li(6) = 0.102
            .P(6) = 0.7
            .bi_Li(7) = 0.119
            .P(7) = 0.65
            .bi_Li(8) = 0.137
            .P(8) = 0.6
            .bi_Li(9) = 0.155
            .P(9) = 0.55
            .bi_Li(10) = 0.178
            .P(10) = 0.5
            .bi_Li(11) = 0.205
            .P(11) = 0.45
            .bi_Li(12) = 0.243
            .P(12) = 0.4
            .bi_Li(13) = 0.282
            .P(13) = 0.35
            .bi_Li(14) = 0.3
            .P(14) = 0.331
            .bi_Li(15) = 0.336
            .P(15) = 0.3
            .bi_Li(16) = 0.35
            .P(16) = 0.29
            .bi_Li(17) = 0.4
            .P(17) = 0.254
            .bi_Li(18) = 0.406
            .P(18) = 0.25
            .bi_Li(19) = 0.45
            .P(19) = 0.226
            .bi_Li(20) = 0.5
            .P(20) = 0.202
            .bi_Li(21) = 0.55
            .P(21) = 0.185
            .bi_Li(22) = 0.6
            .P(22) = 0.171
            .bi_Li(23) = 0.65
            .P(23) = 0.159
            .bi_Li(24) = 0.7
            .P(24) = 0.148
        End With
    End Function
End Class
