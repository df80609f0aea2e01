''' <summary>
''' Holds a beam's inner cross-section data at a list of stations along its length and answers
''' interpolated queries about it. GetDatas must run first: it reads the station list and fills
''' three parallel arrays indexed by station. Datas holds positions clamped to 0..SumL, DeckDatas
''' holds slab dimensions and WebDatas holds web dimensions. Point queries clamp the position, find
''' the segment between adjacent stations that holds it, and interpolate linearly between the two
''' stations' values. Range queries gather an interpolated section at each end plus the stored
''' stations strictly between, then take per-box maxima or minima; GetMidInSection keeps a step
''' where two stations sit within 0.01.
''' </summary>
Public Class InSectionSite
    Inherits OutSectionSite
    '横断面位置类
    Public DeckDatas() As DeckData '梁板数据
    ''' <summary>
    ''' Parallel to Datas and DeckDatas after GetDatas: entry i holds the web data loaded for
    ''' station i, with X0, Z0 and Angle taken from the station list, while DeckDatas(i) holds the
    ''' slab data for the same station.
    ''' </summary>
    Public WebDatas() As WebData '柱肋数据
    Sub New(ByVal Size As Data)
        MyBase.New(Size)
    End Sub

    ''' <summary>
    ''' The path is built only from ItemPath and BeamIndex, so each beam index maps to one
    ''' inner-section station file.
    ''' </summary>
    Public Overrides ReadOnly Property DataFileName() As String
        Get
            Return ItemPath & "共用\梁\" & BeamIndex & "_ins.sit"
        End Get
    End Property

    ''' <summary>
    ''' Must run before any query. Input() fills Site; if it has no stations or no file indices, the
    ''' arrays are left untouched, so on a first load they stay Nothing and the queries that check
    ''' Datas return their defaults.
    ''' </summary>
    Public Overrides Sub GetDatas()
        Input()
        If Site.Count = 0 Then Exit Sub
        If Site.FileIndex Is Nothing Then Exit Sub
        If Site.FileIndex.Length = 0 Then Exit Sub
        ' All three arrays take their size from Site.Xi, so FileIndex, CenterZ and Angle need at
        ' least as many entries.
        ReDim Datas(UBound(Site.Xi)), DeckDatas(UBound(Site.Xi)), WebDatas(UBound(Site.Xi))
        Dim i As Integer
        For i = 0 To UBound(DeckDatas)
            Datas(i) = New OutSectionData With {.X0 = Site.Xi(i)}
            ' Each station reads its own section file chosen by FileIndex(i); X0, Z0 and Angle are
            ' set after Input(), so the station list's values are the ones kept.
            DeckDatas(i) = New DeckData(ItemPath, BeamIndex, Site.FileIndex(i))
            DeckDatas(i).Input()
            DeckDatas(i).X0 = Site.Xi(i)
            DeckDatas(i).Z0 = Site.CenterZ(i)
            DeckDatas(i).Angle = Site.Angle(i)
            WebDatas(i) = New WebData(ItemPath, BeamIndex, Site.FileIndex(i))
            WebDatas(i).Input()
            WebDatas(i).X0 = Site.Xi(i)
            WebDatas(i).Z0 = Site.CenterZ(i)
            WebDatas(i).Angle = Site.Angle(i)
            ' Only the Datas positions are clamped to 0..SumL; DeckDatas and WebDatas keep the raw
            ' Xi, and GetMidInSection searches on those raw values.
            If Datas(i).X0 < 0 Then Datas(i).X0 = 0
            If Datas(i).X0 > Size.SumL Then Datas(i).X0 = Size.SumL
        Next
        '检验开始和结束的XI,XJ
        Datas(0).X0 = 0
        ' Forcing the first and last positions to the beam ends means any position clamped to
        ' 0..SumL lies inside some Datas segment, which the point queries rely on.
        Datas(UBound(Datas)).X0 = Size.SumL
    End Sub

    ''' <summary>
    ''' Builds a new DeckData at Xk by linear interpolation between two bracketing stations. A query
    ''' before the first station or after the last (within 0.001) returns the stored end section
    ''' itself, not a new object.
    ''' </summary>
    Public Function GetMidInSection(ByVal Xk As Double, ByVal Datas() As DeckData) As DeckData
        If Datas Is Nothing Then Return Nothing
        '先检验是否有积分部断面
        If Xk - 0.001 < Datas(0).X0 Then Return Datas(0)
        If Xk + 0.001 > Datas(UBound(Datas)).X0 Then Return Datas(UBound(Datas))
        Dim k As Integer, Index1 As Integer, Index2 As Integer, i As Integer, j As Integer
        Dim DX1 As Double, PK As Double, T0, T1 As Double
        Dim SK As DeckData, SI As DeckData, SJ As DeckData
        Dim X0, X1 As Double, Flag As Boolean = False
        ' This first pass handles a step: two stations closer than 0.01 and closer than the
        ' neighbouring gap. A query at the pair's left station uses the segment ending there, one
        ' at its right station uses the segment starting there, so the jump is never blended.
        ' Example stations 0, 10, 10.005, 20: Xk = 10 picks stations 0 and 1 with PK = 1, giving
        ' station 1's values; Xk = 10.005 picks stations 2 and 3 with PK = 0, giving station 2's
        ' values.
        For k = 0 To UBound(Datas) - 1
            X0 = Datas(k).X0 : X1 = Datas(k + 1).X0
            If k > 0 And X1 - X0 < 0.01 Then
                If X1 - X0 < X0 - Datas(k - 1).X0 Then
                    If Math.Abs(Xk - X0) < 0.0001 Then
                        Index1 = k - 1
                        Index2 = k
                        Flag = True
                        Exit For
                    End If
                End If
            End If
            ' Skips the look-ahead on the last segment, where k + 2 would be past the end.
            If k >= UBound(Datas) - 1 Then Continue For
            If X1 - X0 < 0.01 Then
                If X1 - X0 < Datas(k + 2).X0 - X1 Then
                    If Math.Abs(Xk - X1) < 0.0001 Then
                        Index1 = k + 1
                        Index2 = k + 2
                        Flag = True
                        Exit For
                    End If
                End If
            End If
        Next
        ' Ordinary case: the first segment with X(k) <= Xk < X(k+1).
        If Not Flag Then
            For k = 0 To UBound(Datas) - 1
                If Xk >= Datas(k).X0 And Xk < Datas(k + 1).X0 Then
                    Index1 = k
                    Index2 = k + 1
                    Exit For
                End If
            Next
        End If
        SK = New DeckData() : SI = Datas(Index1) : SJ = Datas(Index2)
        X0 = Datas(Index1).X0 : X1 = Datas(Index2).X0
        DX1 = Datas(Index2).X0 - Datas(Index1).X0
        ' The 1e-10 addend keeps a zero-length segment from dividing by zero; PK runs from 0 at SI
        ' to 1 at SJ.
        PK = (Xk - X0) / (DX1 + 0.0000000001)
        T0 = SI.Angle : T1 = SJ.Angle
        ' j is the last box index of whichever station has more boxes.
        j = Math.Max(SI.BoxNum, SJ.BoxNum) - 1
        ' ReDim Preserve resizes the stored stations' arrays in place, padding the shorter one
        ' with zeros, so a box present at only one station interpolates from 0. SI and SJ are the
        ' stored objects, so the resize persists in the caller's array.
        With SI
            ReDim Preserve .LTopDX(j), .LTopDY(j), .LTopDX2(j), .LTopDY2(j), .LTopH(j)
            ReDim Preserve .RTopDX(j), .RTopDY(j), .RTopDX2(j), .RTopDY2(j), .RTopH(j)
        End With
        With SJ
            ReDim Preserve .LTopDX(j), .LTopDY(j), .LTopDX2(j), .LTopDY2(j), .LTopH(j)
            ReDim Preserve .RTopDX(j), .RTopDY(j), .RTopDX2(j), .RTopDY2(j), .RTopH(j)
        End With
        ' Every field is SI + PK * (SJ - SI); for example BottomH 0.3 at SI and 0.5 at SJ with PK
        ' = 0.25 gives 0.35.
        With SK
            .X0 = Xk : .Angle = T0 + PK * (T1 - T0)
            ReDim .LTopDX(j), .LTopDY(j), .LTopDX2(j), .LTopDY2(j), .LTopH(j)
            ReDim .RTopDX(j), .RTopDY(j), .RTopDX2(j), .RTopDY2(j), .RTopH(j)
            ' BoxNum is the larger count, matching the padded arrays.
            .BoxNum = Math.Max(SI.BoxNum, SJ.BoxNum)
            .BottomDx = SI.BottomDx + PK * (SJ.BottomDx - SI.BottomDx)
            .BottomDy = SI.BottomDy + PK * (SJ.BottomDy - SI.BottomDy)
            .BottomH = SI.BottomH + PK * (SJ.BottomH - SI.BottomH)
            For i = 0 To j
                .LTopDX(i) = SI.LTopDX(i) + PK * (SJ.LTopDX(i) - SI.LTopDX(i))
                .LTopDY(i) = SI.LTopDY(i) + PK * (SJ.LTopDY(i) - SI.LTopDY(i))
                .LTopDX2(i) = SI.LTopDX2(i) + PK * (SJ.LTopDX2(i) - SI.LTopDX2(i))
                .LTopDY2(i) = SI.LTopDY2(i) + PK * (SJ.LTopDY2(i) - SI.LTopDY2(i))
                .LTopH(i) = SI.LTopH(i) + PK * (SJ.LTopH(i) - SI.LTopH(i))
                .RTopDX(i) = SI.RTopDX(i) + PK * (SJ.RTopDX(i) - SI.RTopDX(i))
                .RTopDY(i) = SI.RTopDY(i) + PK * (SJ.RTopDY(i) - SI.RTopDY(i))
                .RTopDX2(i) = SI.RTopDX2(i) + PK * (SJ.RTopDX2(i) - SI.RTopDX2(i))
                .RTopDY2(i) = SI.RTopDY2(i) + PK * (SJ.RTopDY2(i) - SI.RTopDY2(i))
                .RTopH(i) = SI.RTopH(i) + PK * (SJ.RTopH(i) - SI.RTopH(i))
            Next
        End With
        Return SK
    End Function
    ''' <summary>
    ''' Same station search and step handling as the DeckData overload, applied to web data;
    ''' SecToCenter and Angle are interpolated as single values.
    ''' </summary>
    Public Function GetMidInSection(ByVal Xk As Double, ByVal Datas() As WebData) As WebData
        If Datas Is Nothing Then Return Nothing
        '先检验是否有积分部断面
        If Xk - 0.001 < Datas(0).X0 Then Return Datas(0)
        If Xk + 0.001 > Datas(UBound(Datas)).X0 Then Return Datas(UBound(Datas))
        Dim k As Integer, Index1 As Integer, Index2 As Integer, i As Integer, j As Integer
        Dim DX1 As Double, PK As Double, T0, T1 As Double
        Dim C0, C1 As Double, SK As WebData, SI As WebData, SJ As WebData
        Dim X0, X1 As Double, Flag As Boolean = False
        For k = 0 To UBound(Datas) - 1
            X0 = Datas(k).X0 : X1 = Datas(k + 1).X0
            If k > 0 And X1 - X0 < 0.01 Then
                If X1 - X0 < X0 - Datas(k - 1).X0 Then
                    If Math.Abs(Xk - X0) < 0.0001 Then
                        Index1 = k - 1
                        Index2 = k
                        Flag = True
                        Exit For
                    End If
                End If
            End If
            If k >= UBound(Datas) - 1 Then Continue For
            If X1 - X0 < 0.01 Then
                If X1 - X0 < Datas(k + 2).X0 - X1 Then
                    If Math.Abs(Xk - X1) < 0.0001 Then
                        Index1 = k + 1
                        Index2 = k + 2
                        Flag = True
                        Exit For
                    End If
                End If
            End If
        Next
        If Not Flag Then
            For k = 0 To UBound(Datas) - 1
                If Xk >= Datas(k).X0 And Xk < Datas(k + 1).X0 Then
                    Index1 = k
                    Index2 = k + 1
                    Exit For
                End If
            Next
        End If
        SK = New WebData() : SI = Datas(Index1) : SJ = Datas(Index2)
        X0 = Datas(Index1).X0 : X1 = Datas(Index2).X0
        DX1 = Datas(Index2).X0 - Datas(Index1).X0
        PK = (Xk - X0) / (DX1 + 0.0000000001)
        T0 = SI.Angle : C0 = SI.SecToCenter
        T1 = SJ.Angle : C1 = SJ.SecToCenter
        ' Web arrays have BoxNum + 1 entries, one more than the box arrays, so they are padded to
        ' j + 1.
        j = Math.Max(SI.BoxNum, SJ.BoxNum) - 1
        With SI
            ReDim Preserve .WebH(j + 1), .WebCenterD(j + 1), .WebLineTransition(j + 1)
        End With
        With SJ
            ReDim Preserve .WebH(j + 1), .WebCenterD(j + 1), .WebLineTransition(j + 1)
        End With
        With SK
            .X0 = Xk
            .SecToCenter = C0 + PK * (C1 - C0)
            .Angle = T0 + PK * (T1 - T0)
            ReDim .WebH(j + 1), .WebCenterD(j + 1), .WebLineTransition(j + 1)
            .BoxNum = Math.Max(SI.BoxNum, SJ.BoxNum)
            For i = 0 To j + 1
                .WebH(i) = SI.WebH(i) + PK * (SJ.WebH(i) - SI.WebH(i))
                .WebCenterD(i) = SI.WebCenterD(i) + PK * (SJ.WebCenterD(i) - SI.WebCenterD(i))
                .WebLineTransition(i) = SI.WebLineTransition(i) + _
              PK * (SJ.WebLineTransition(i) - SI.WebLineTransition(i))
            Next
        End With
        Return SK
    End Function
    ''' <summary>
    ''' Bottom slab thickness at XK. It takes positions from Datas and BottomH from DeckDatas at the
    ''' same index and interpolates in the first segment whose closed range holds XK, so at an
    ''' interior station the earlier segment is used. Returns 0 when nothing is loaded.
    ''' </summary>
    Public Function GetBottomDeckThickness(ByVal XK As Double) As Double
        If Datas Is Nothing Then Exit Function
        If XK < 0 Then XK = 0
        If XK > Size.SumL Then XK = Size.SumL
        Dim i As Integer, X0, X1 As Double
        For i = 0 To UBound(Datas) - 1
            X0 = Datas(i).X0 : X1 = Datas(i + 1).X0
            If XK >= X0 And XK <= X1 Then
                ' The 1e-20 addend matters only for a zero-length segment: there XK - X0 is 0, so
                ' the result is the left value instead of 0/0.
                Return DeckDatas(i).BottomH + _
                (XK - X0) * (DeckDatas(i + 1).BottomH - DeckDatas(i).BottomH) / (X1 - X0 + 0.00000000000000000001)
            End If
        Next
    End Function
    ''' <summary>
    ''' Top slab thickness at XK. For each end station it averages LTopH over its boxes and RTopH
    ''' over its boxes, takes the mean of the two averages, and interpolates that between the
    ''' stations. Example: LTopH {0.25, 0.35} and RTopH {0.3, 0.3} give 0.3 at that station.
    ''' </summary>
    Public Function GetTopDeckThickness(ByVal XK As Double) As Double
        If Datas Is Nothing Then Exit Function
        If XK < 0 Then XK = 0
        If XK > Size.SumL Then XK = Size.SumL
        Dim i As Integer, X0, X1 As Double, THL1, THL2, THR1, THR2 As Double
        Dim THM1, THM2 As Double, J As Integer
        For i = 0 To UBound(Datas) - 1
            X0 = Datas(i).X0 : X1 = Datas(i + 1).X0
            If XK >= X0 And XK <= X1 Then
                THL1 = 0 : THR1 = 0
                For J = 0 To DeckDatas(i).BoxNum - 1
                    THL1 += DeckDatas(i).LTopH(J)
                    THR1 += DeckDatas(i).RTopH(J)
                Next
                THL1 /= DeckDatas(i).BoxNum : THR1 /= DeckDatas(i).BoxNum
                THM1 = (THL1 + THR1) / 2
                THL2 = 0 : THR2 = 0
                For J = 0 To DeckDatas(i + 1).BoxNum - 1
                    THL2 += DeckDatas(i + 1).LTopH(J)
                    THR2 += DeckDatas(i + 1).RTopH(J)
                Next
                THL2 /= DeckDatas(i + 1).BoxNum : THR2 /= DeckDatas(i + 1).BoxNum
                THM2 = (THL2 + THR2) / 2
                Return THM1 + (XK - X0) * (THM2 - THM1) / (X1 - X0 + 0.00000000000000000001)
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns the interpolated section at Xi, then every stored section between Xi and Xj in array
    ''' order, then the interpolated section at Xj. The buffer has UBound + 4 slots, enough for both
    ''' ends plus all stations, and is trimmed to the count used.
    ''' </summary>
    Public Function GetRangeInnerSections(ByVal Xi As Double, ByVal Xj As Double, ByVal Datas() As DeckData) As DeckData()
        If Datas Is Nothing Then Return Nothing
        Dim re(3 + UBound(Datas)) As DeckData, i As Integer, J As Integer
        J = 0
        re(J) = GetMidInSection(Xi, Datas) : J += 1
        For i = 0 To UBound(Datas)
            ' Strict comparisons keep a station lying exactly at Xi or Xj from being added next to
            ' its interpolated copy.
            If Datas(i).X0 > Xi And Datas(i).X0 < Xj Then
                re(J) = Datas(i) : J += 1
            End If
        Next
        re(J) = GetMidInSection(Xj, Datas) : J += 1
        ReDim Preserve re(J - 1)
        Return re
    End Function
    ''' <summary>
    ''' Finds the span that holds X0, then replaces MinWebthickness and MaxWebthickness with the
    ''' per-web minimum and maximum of WebH over that span's sections.
    ''' </summary>
    Public Sub GetWebThicknessRange(ByVal X0 As Double, ByVal Datas() As WebData, _
                                                ByRef MinWebthickness() As Double, _
                                                ByRef MaxWebthickness() As Double)
        If Datas Is Nothing Then Return
        Dim i As Integer, j As Integer, SpanIndex As Integer
        ' Positions before the first span's start use span 0, and positions at or past SumL use
        ' the last span. In between, the first span whose closed range holds X0 wins, so a shared
        ' boundary belongs to the earlier span; if none matches, SpanIndex stays 0.
        If X0 <= Size.SpanXI(0) Then
            SpanIndex = 0
        ElseIf X0 >= Size.SumL Then
            SpanIndex = Size.SpanNum - 1
        Else
            For i = 0 To Size.SpanNum - 1
                If X0 >= Size.SpanXI(i) And X0 <= Size.SpanXJ(i) Then
                    SpanIndex = i : Exit For
                End If
            Next
        End If
        ' The ends are moved 0.001 inside the span so GetMidInSection returns the section on this
        ' span's side of a step at the boundary.
        Dim xi As Double = Size.SpanXI(SpanIndex) + 0.001
        Dim xj As Double = Size.SpanXJ(SpanIndex) - 0.001
        '查询出跨内所有断面
        Dim Tmp(10000) As WebData
        j = 0
        Tmp(j) = GetMidInSection(xi, Datas) : j += 1
        Tmp(j) = GetMidInSection(xj, Datas) : j += 1
        For i = 0 To UBound(Datas)
            ' A stored station is taken only if it lies more than 0.002 inside the span ends, so
            ' it does not duplicate the two interpolated end sections.
            If Datas(i).X0 > xi + 0.001 And Datas(i).X0 < (xj - 0.001) Then
                Tmp(j) = Datas(i) : j += 1
            End If
        Next
        ReDim Preserve Tmp(j - 1)
        ' Result arrays get BoxNum + 1 entries from the start section and are seeded with its
        ' WebH.
        ReDim MinWebthickness(Tmp(0).BoxNum)
        ReDim MaxWebthickness(Tmp(0).BoxNum)
        Dim JJ As Integer
        For JJ = 0 To UBound(MinWebthickness)
            MinWebthickness(JJ) = Tmp(0).WebH(JJ)
            MaxWebthickness(JJ) = Tmp(0).WebH(JJ)
        Next
        ' Any exception during the scan is swallowed, so the arrays keep whatever minima and
        ' maxima were reached before it.
        Try
            For i = 1 To UBound(Tmp)
                For JJ = 0 To Tmp(i).BoxNum
                    If MinWebthickness(JJ) > Tmp(i).WebH(JJ) Then
                        MinWebthickness(JJ) = Tmp(i).WebH(JJ)
                    End If
                    If MaxWebthickness(JJ) < Tmp(i).WebH(JJ) Then
                        MaxWebthickness(JJ) = Tmp(i).WebH(JJ)
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' WebH of web WebID at XK, interpolated in the first segment that holds XK and whose end
    ''' stations both have BoxNum &gt;= WebID, so WebID runs from 0 to BoxNum. Returns 0 if no
    ''' segment qualifies or nothing is loaded.
    ''' </summary>
    Public Function GetWebThickness(ByVal XK As Double, ByVal WebID As Short) As Double
        If Datas Is Nothing Then Exit Function
        If XK < 0 Then XK = 0
        ' Past the end, XK is set a hair below SumL instead of exactly SumL.
        If XK > Size.SumL Then XK = Size.SumL - 0.000001
        Dim i As Integer, X0, X1 As Double, TL1, TR1 As Double
        For i = 0 To UBound(Datas) - 1
            X0 = Datas(i).X0 : X1 = Datas(i + 1).X0
            If XK >= X0 And XK <= X1 And WebID <= Math.Min(WebDatas(i).BoxNum, WebDatas(i + 1).BoxNum) Then
                TL1 = WebDatas(i).WebH(WebID)
                TR1 = WebDatas(i + 1).WebH(WebID)
                Return TL1 + (XK - X0) * (TR1 - TL1) / (X1 - X0 + 0.00000000000000000001)
            End If
        Next
    End Function
    ''' <summary>
    ''' Same search as GetWebThickness(XK, WebID), interpolating WebCenterD instead of WebH.
    ''' </summary>
    Public Function GetWebCenterZi(ByVal XK As Double, ByVal WebID As Short) As Double
        If Datas Is Nothing Then Exit Function
        If XK < 0 Then XK = 0
        If XK > Size.SumL Then XK = Size.SumL
        Dim i As Integer, X0, X1 As Double, TL1, TR1 As Double
        For i = 0 To UBound(Datas) - 1
            X0 = Datas(i).X0 : X1 = Datas(i + 1).X0
            If XK >= X0 And XK <= X1 And WebID <= Math.Min(WebDatas(i).BoxNum, WebDatas(i + 1).BoxNum) Then
                TL1 = WebDatas(i).WebCenterD(WebID)
                TR1 = WebDatas(i + 1).WebCenterD(WebID)
                Return TL1 + (XK - X0) * (TR1 - TL1) / (X1 - X0 + 0.00000000000000000001)
            End If
        Next
    End Function
    ''' <summary>
    ''' Box count of the left station of the half-open segment [X(i-1), X(i)) holding Xk. At an
    ''' interior station this gives the later station's count, while GetBoxCount gives the earlier
    ''' one. The loop does not stop at a match, so the last matching segment wins; no match returns
    ''' 0.
    ''' </summary>
    Public Function GetMidBoxNum(ByVal Xk As Double) As Integer
        If Datas Is Nothing Then Return 0
        If Xk <= 0 Then Return DeckDatas(0).BoxNum
        If Xk >= Size.SumL Then Return DeckDatas(UBound(Datas)).BoxNum
        For i As Integer = 1 To UBound(Datas)
            If Xk >= Datas(i - 1).X0 And Xk < Datas(i).X0 Then
                GetMidBoxNum = DeckDatas(i - 1).BoxNum
            End If
        Next
    End Function
    ''' <summary>
    ''' Largest BoxNum over all stored slab sections; 0 when nothing is loaded.
    ''' </summary>
    Public Function GetMaxBoxNum() As Integer
        If Datas Is Nothing Then Return 0
        Dim re As Integer
        For i As Integer = 0 To UBound(Datas)
            If re < DeckDatas(i).BoxNum Then re = DeckDatas(i).BoxNum
        Next
        Return re
    End Function
    ''' <summary>
    ''' Largest BottomDx over the sections GetRangeDeckData returns for Xi..Xj; it starts at 0, so
    ''' all-negative values give 0.
    ''' </summary>
    Public Function GetBoxLowChamferMaxDX(ByVal Xi As Double, ByVal Xj As Double) As Double
        If Datas Is Nothing Then Return 0
        Dim T() As DeckData = GetRangeDeckData(Xi, Xj)
        Dim Re As Double
        For i As Integer = 0 To UBound(T)
            If Re < T(i).BottomDx Then Re = T(i).BottomDx
        Next
        Return Re
    End Function
    ''' <summary>
    ''' An out-of-range Xk is moved 0.0001 inside the beam, then BottomDx is interpolated as in
    ''' GetBottomDeckThickness.
    ''' </summary>
    Public Function GetBoxLowChamferDX(ByVal Xk As Double) As Double
        If Datas Is Nothing Then Return 0
        If Xk < 0 Then Xk = 0.0001
        If Xk > Size.SumL Then Xk = Size.SumL - 0.0001
        Dim i As Integer, X0, X1 As Double, TL1, TR1 As Double
        For i = 0 To UBound(Datas) - 1
            X0 = Datas(i).X0 : X1 = Datas(i + 1).X0
            If Xk >= X0 And Xk <= X1 Then
                TL1 = DeckDatas(i).BottomDx
                TR1 = DeckDatas(i + 1).BottomDx
                Return TL1 + (Xk - X0) * (TR1 - TL1) / (X1 - X0 + 0.00000000000000000001)
            End If
        Next
    End Function
    ''' <summary>
    ''' The chamfer length at each station is Sqrt(BottomDx^2 + BottomDy^2), and that length is
    ''' interpolated, not the legs. Example: (0.3, 0.4) and (0.5, 0) both give 0.5, so the midpoint
    ''' returns 0.5, whereas interpolated legs (0.4, 0.2) would give about 0.447.
    ''' </summary>
    Public Function GetBoxLowChamferLength(ByVal Xk As Double) As Double
        If Datas Is Nothing Then Exit Function
        If Xk < 0 Then Xk = 0
        If Xk > Size.SumL Then Xk = Size.SumL
        Dim i As Integer, X0, X1 As Double, CL1, CR1 As Double
        For i = 0 To UBound(Datas) - 1
            X0 = Datas(i).X0 : X1 = Datas(i + 1).X0
            If Xk >= X0 And Xk <= X1 Then
                CL1 = (DeckDatas(i).BottomDx ^ 2 + DeckDatas(i).BottomDy ^ 2) ^ 0.5
                CR1 = (DeckDatas(i + 1).BottomDx ^ 2 + DeckDatas(i + 1).BottomDy ^ 2) ^ 0.5
                Return CL1 + (Xk - X0) * (CR1 - CL1) / (X1 - X0 + 0.00000000000000000001)
            End If
        Next
    End Function
    ''' <summary>
    ''' Box count of the left station of the first closed segment holding XK; at an interior station
    ''' the earlier segment matches. Unlike the other queries, it does not check Datas for Nothing.
    ''' </summary>
    Public Function GetBoxCount(ByVal XK As Double) As Integer
        If XK < 0 Then XK = 0
        If XK > Size.SumL Then XK = Size.SumL
        For i As Integer = 0 To UBound(Datas) - 1
            If XK >= Datas(i).X0 And XK <= Datas(i + 1).X0 Then
                Return DeckDatas(i).BoxNum
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns interpolated WebH for every web at XK. When LevelSection is set, the first and last
    ''' entries are divided by the cosine of the outer web slope taken from OutSecs.
    ''' </summary>
    Public Function GetWebThickness(ByVal XK As Double, ByVal OutSecs() As OutSectionData, Optional ByVal LevelSection As Boolean = False) As Double()
        If Datas Is Nothing Then Exit Function
        If XK < 0 Then XK = 0
        If XK > Size.SumL Then XK = Size.SumL
        Dim i, J As Integer, X0, X1 As Double, TL1, TR1 As Double, T0() As Double = Nothing
        For i = 0 To UBound(WebDatas) - 1
            X0 = Datas(i).X0 : X1 = Datas(i + 1).X0
            If XK >= X0 And XK <= X1 Then
                ' The array is sized from the web station's BoxNum while the loop runs to the slab
                ' station's BoxNum, so the two counts are expected to agree.
                ReDim T0(WebDatas(i).BoxNum)
                For J = 0 To DeckDatas(i).BoxNum
                    TL1 = WebDatas(i).WebH(J)
                    TR1 = WebDatas(i + 1).WebH(J)
                    T0(J) = TL1 + (XK - X0) * (TR1 - TL1) / (X1 - X0 + 0.00000000000000000001)
                Next
                Exit For
            End If
        Next
        ' Lefti1 and Righti1 are interpolated from the outer sections at XK and treated as slopes
        ' by Math.Atan. Dividing by the cosine turns a thickness measured across the inclined web
        ' into its horizontal width: slope 0.75 gives cos 0.8, so 0.4 becomes 0.5.
        If LevelSection Then
            For i = 0 To UBound(OutSecs)
                X0 = OutSecs(i).X0 : X1 = OutSecs(i + 1).X0
                If XK >= X0 And XK <= X1 Then
                    TL1 = OutSecs(i).Lefti1 + (XK - X0) * _
                    (OutSecs(i + 1).Lefti1 - OutSecs(i).Lefti1) / (X1 - X0 + 0.00000000000000000001)
                    TR1 = OutSecs(i).Righti1 + (XK - X0) * _
                    (OutSecs(i + 1).Righti1 - OutSecs(i).Righti1) / (X1 - X0 + 0.00000000000000000001)
                    Exit For
                End If
            Next
            Dim Aj As Double = Math.Atan(TL1), Ah As Double = Math.Atan(TR1)
            T0(0) = T0(0) / Math.Cos(Aj)
            T0(UBound(T0)) = T0(UBound(T0)) / Math.Cos(Ah)
        End If
        Return T0
    End Function
    ''' <summary>
    ''' Replaces MaxWebD and MinWebD with the per-web maximum and minimum of WebH over the sections
    ''' GetRangeWebData returns for Xi..Xj. The arrays get GetMaxBoxNum() + 1 entries, sized for the
    ''' widest station on the whole beam.
    ''' </summary>
    Public Sub GetMaxMinWebThickness(ByVal Xi As Double, ByVal Xj As Double, ByRef MaxWebD() As Double, ByRef MinWebD() As Double)
        If Datas Is Nothing Then Exit Sub
        ' On Error Resume Next skips any failing statement and carries on, so an index past a
        ' section's web arrays leaves that entry unchanged instead of stopping the method.
        On Error Resume Next
        Dim T() As WebData = GetRangeWebData(Xi, Xj), i As Integer, N As Integer
        N = GetMaxBoxNum()
        ReDim MinWebD(N), MaxWebD(N)
        For I = 0 To UBound(MinWebD)
            MinWebD(I) = T(0).WebH(I) : MaxWebD(I) = T(0).WebH(I)
        Next
        For i = 1 To UBound(T)
            For J As Integer = 0 To T(i).BoxNum
                If MinWebD(J) > T(i).WebH(J) Then
                    MinWebD(J) = T(i).WebH(J)
                End If
                If MaxWebD(J) < T(i).WebH(J) Then
                    MaxWebD(J) = T(i).WebH(J)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Signed left top chamfer length per box: Sign(LTopDX) * Sqrt(LTopDX^2 + LTopDY^2) at each
    ''' station, interpolated in the first segment holding Xk, so the DX direction survives. The
    ''' result has the left station's BoxNum entries, and the same indices are read at the right
    ''' station.
    ''' </summary>
    Public Function GetBoxTopLeftChamferLength(ByVal Xk As Double) As Double()
        If Datas Is Nothing Then Exit Function
        If Xk < 0 Then Xk = 0
        If Xk > Size.SumL Then Xk = Size.SumL
        Dim i, J As Integer, X0, X1 As Double, CL1, Cr1 As Double, T0() As Double = Nothing
        For i = 0 To UBound(DeckDatas) - 1
            X0 = Datas(i).X0 : X1 = Datas(i + 1).X0
            If Xk >= X0 And Xk <= X1 Then
                ReDim T0(DeckDatas(i).BoxNum - 1)
                For J = 0 To DeckDatas(i).BoxNum - 1
                    CL1 = Math.Sign(DeckDatas(i).LTopDX(J)) * (DeckDatas(i).LTopDX(J) ^ 2 + DeckDatas(i).LTopDY(J) ^ 2) ^ 0.5
                    Cr1 = Math.Sign(DeckDatas(i + 1).LTopDX(J)) * (DeckDatas(i + 1).LTopDX(J) ^ 2 + DeckDatas(i + 1).LTopDY(J) ^ 2) ^ 0.5
                    T0(J) = CL1 + (Xk - X0) * (Cr1 - CL1) / (X1 - X0 + 0.00000000000000000001)
                Next
                Exit For
            End If
        Next
        Return T0
    End Function
    ''' <summary>
    ''' Same as GetBoxTopLeftChamferLength, using the right chamfer fields RTopDX and RTopDY.
    ''' </summary>
    Public Function GetBoxTopRightChamferLength(ByVal Xk As Double) As Double()
        If Datas Is Nothing Then Exit Function
        If Xk < 0 Then Xk = 0
        If Xk > Size.SumL Then Xk = Size.SumL
        Dim i, J As Integer, X0, X1 As Double, CL1, Cr1 As Double, T0() As Double = Nothing
        For i = 0 To UBound(Datas) - 1
            X0 = Datas(i).X0 : X1 = Datas(i + 1).X0
            If Xk >= X0 And Xk <= X1 Then
                ReDim T0(DeckDatas(i).BoxNum - 1)
                For J = 0 To DeckDatas(i).BoxNum - 1
                    CL1 = Math.Sign(DeckDatas(i).RTopDX(J)) * (DeckDatas(i).RTopDX(J) ^ 2 + DeckDatas(i).RTopDY(J) ^ 2) ^ 0.5
                    Cr1 = Math.Sign(DeckDatas(i + 1).RTopDX(J)) * (DeckDatas(i + 1).RTopDX(J) ^ 2 + DeckDatas(i + 1).RTopDY(J) ^ 2) ^ 0.5
                    T0(J) = CL1 + (Xk - X0) * (Cr1 - CL1) / (X1 - X0 + 0.00000000000000000001)
                Next
                Exit For
            End If
        Next
        Return T0
    End Function
    ''' <summary>
    ''' LTopDX per box, interpolated in the first segment holding Xk, with the entry count taken
    ''' from the left station's BoxNum. Returns Nothing if no segment holds Xk.
    ''' </summary>
    Public Function GetTopLeftChamferDX(ByVal Xk As Double) As Double()
        If Datas Is Nothing Then Exit Function
        If Xk < 0 Then Xk = 0
        If Xk > Size.SumL Then Xk = Size.SumL
        Dim i, J As Integer, X0, X1 As Double, CL1, CR1 As Double, T0() As Double = Nothing
        For i = 0 To UBound(Datas) - 1
            X0 = Datas(i).X0 : X1 = Datas(i + 1).X0
            If Xk >= X0 And Xk <= X1 Then
                ReDim T0(DeckDatas(i).BoxNum - 1)
                For J = 0 To DeckDatas(i).BoxNum - 1
                    CL1 = DeckDatas(i).LTopDX(J)
                    CR1 = DeckDatas(i + 1).LTopDX(J)
                    T0(J) = CL1 + (Xk - X0) * (CR1 - CL1) / (X1 - X0 + 0.00000000000000000001)
                Next
                Exit For
            End If
        Next
        Return T0
    End Function
    ''' <summary>
    ''' Right-side counterpart of GetTopLeftChamferDX, using RTopDX.
    ''' </summary>
    Public Function GetTopRightChamferDX(ByVal Xk As Double) As Double()
        If Datas Is Nothing Then Exit Function
        If Xk < 0 Then Xk = 0
        If Xk > Size.SumL Then Xk = Size.SumL
        Dim i, J As Integer, X0, X1 As Double, CL1, CR1 As Double, T0() As Double = Nothing
        For i = 0 To UBound(Datas) - 1
            X0 = Datas(i).X0 : X1 = Datas(i + 1).X0
            If Xk >= X0 And Xk <= X1 Then
                ReDim T0(DeckDatas(i).BoxNum - 1)
                For J = 0 To DeckDatas(i).BoxNum - 1
                    CL1 = DeckDatas(i).RTopDX(J)
                    CR1 = DeckDatas(i + 1).RTopDX(J)
                    T0(J) = CL1 + (Xk - X0) * (CR1 - CL1) / (X1 - X0 + 0.00000000000000000001)
                Next
                Exit For
            End If
        Next
        Return T0
    End Function
    ''' <summary>
    ''' Per-box maximum of LTopDX over the sections from GetRangeDeckData. The box count comes from
    ''' the start section, and the maxima start at 0.
    ''' </summary>
    Public Function GetTopLeftMaxCharmferDX(ByVal Xi As Double, ByVal Xj As Double) As Double()
        If Datas Is Nothing Then Return Nothing
        Dim T() As DeckData = GetRangeDeckData(Xi, Xj), i As Integer, J As Integer, TT As Double
        Dim Re(T(0).BoxNum - 1) As Double
        For J = 0 To T(0).BoxNum - 1
            For i = 0 To UBound(T)
                TT = T(i).LTopDX(J)
                If Re(J) < TT Then Re(J) = TT
            Next
        Next
        Return Re
    End Function
    ''' <summary>
    ''' Right-side counterpart of GetTopLeftMaxCharmferDX, using RTopDX.
    ''' </summary>
    Public Function GetTopRightMaxCharmferDX(ByVal Xi As Double, ByVal Xj As Double) As Double()
        If Datas Is Nothing Then Return Nothing
        Dim T() As DeckData = GetRangeDeckData(Xi, Xj), i As Integer, J As Integer, TT As Double
        Dim Re(T(0).BoxNum - 1) As Double
        For J = 0 To T(0).BoxNum - 1
            For i = 0 To UBound(T)
                TT = T(i).RTopDX(J)
                If Re(J) < TT Then Re(J) = TT
            Next
        Next
        Return Re
    End Function
    ''' <summary>
    ''' Like GetRangeInnerSections, but with the ends pulled 0.001 inward so that at a step the end
    ''' sections come from inside the range. Positions come from Datas, while sections come from
    ''' DeckDatas at the same index.
    ''' </summary>
    Public Function GetRangeDeckData(ByVal Xi As Double, ByVal Xj As Double) As DeckData()
        If DeckDatas Is Nothing Then Return Nothing
        ' Fixed buffer of 10001 slots, so at most 9999 stored stations may fall inside the range.
        Dim Re(10000) As DeckData, i As Integer, J As Integer
        J = 0
        Re(J) = GetMidInSection(Xi + 0.001, DeckDatas) : J += 1
        For i = 0 To UBound(Datas)
            If Datas(i).X0 > Xi + 0.001 And Datas(i).X0 < Xj - 0.001 Then
                Re(J) = DeckDatas(i) : J += 1
            End If
        Next
        Re(J) = GetMidInSection(Xj - 0.001, DeckDatas) : J += 1
        ReDim Preserve Re(J - 1)
        Return Re
    End Function
    ''' <summary>
    ''' Web-data counterpart of GetRangeDeckData. It tests DeckDatas because GetDatas fills
    ''' DeckDatas and WebDatas together.
    ''' </summary>
    Public Function GetRangeWebData(ByVal Xi As Double, ByVal Xj As Double) As WebData()
        If DeckDatas Is Nothing Then Return Nothing
        Dim Re(10000) As WebData, i As Integer, J As Integer
        J = 0
        Re(J) = GetMidInSection(Xi + 0.001, WebDatas) : J += 1
        For i = 0 To UBound(Datas)
            If Datas(i).X0 > Xi + 0.001 And Datas(i).X0 < Xj - 0.001 Then
                Re(J) = WebDatas(i) : J += 1
            End If
        Next
        Re(J) = GetMidInSection(Xj - 0.001, WebDatas) : J += 1
        ReDim Preserve Re(J - 1)
        Return Re
    End Function
End Class
