' Holds one bridge beam's geometry and load record, loads it from and saves it to a binary file
' per beam index, and derives per-span coordinates and heights from it. Input reads fields in a
' fixed sequence and then calls GetAllData, which fills the span, support, pad-stone and
' pier-coordinate arrays. Write emits the same sequence, so the two must change together. The file
' layout branches on LengthSec: for "等高度梁" the span lengths come from a text list and a single
' beam height, otherwise a span count precedes one BeamLowCurve record per span.
' GetSupportCenterX, GetPierString and GetSpanLength read the counts, arrays and totals that Input
' and GetAllData leave behind, so Input must run first.
Imports System.IO
Imports System.Math
Public Class Data
    ''' <summary>
    ''' One span's variable-height bottom record. In Input an end span's length is A2+A3+A4, while
    ''' an interior span also adds A1 twice. The first and last spans' A1 become the support-to-side
    ''' distances, and the largest of H1 to H3 over all spans becomes MaxBeamH.
    ''' </summary>
    Structure BeamLowCurve
        Public CurveType As Double
        Public A1 As Double
        Public A2 As Double
        Public A3 As Double
        Public A4 As Double
        Public H1 As Double
        Public H2 As Double
        Public H3 As Double
    End Structure
    Enum StructureType
        普通钢筋砼结构 = 0
        预应力砼结构 = 1
        钢砼组合结构 = 2
    End Enum
    Public DrawingIndex As String
    Public Classify As String
    Public Type As String
    Public LengthSec As String
    ''' <summary>
    ''' Input replaces a stored 0 with 10.
    ''' </summary>
    Public TopWideth As Double
    Public StartTopWideth As Double
    Public EndTopWideth As Double
    Public TrackToTop As Double

    Public InputSupportH As String
    Public InputPadH As String
    Public InputGap As String
    Public Concrete As String
    Public conMethod As String
    Public FirstDeadLoad As Double
    Public SecondDeadLoad As Double

    '附加变量
    Public SpanNum As Integer
    ''' <summary>
    ''' One length per span; SumL is their total and MaxSpansL the largest, both accumulated in
    ''' Input.
    ''' </summary>
    Public SpansL() As Double
    Public MaxSpansL As Double
    Public SumL As Double
    Public LeftSupportToSide As Double
    Public RightSupportToSide As Double
    Public InputBeamH As Double
    Public InputBeamLength As String
    Public LowCurve() As BeamLowCurve
    ''' <summary>
    ''' Either InputBeamH or the largest H1, H2 or H3 over all LowCurve records.
    ''' </summary>
    Public MaxBeamH As Double '最高梁高
    Public LeftRabbetX As Double
    Public LeftRabbetY As Double
    Public RightRabbetX As Double
    Public RightRabbetY As Double
    Public LeftSideDx As Double
    Public LeftSideDy As Double
    Public LeftRootDx As Double
    Public LeftRootDy As Double
    Public RightSideDx As Double
    Public RightSideDy As Double
    Public RightRootDx As Double
    Public RightRootDy As Double
    ''' <summary>
    ''' Only read and written with the file in this class.
    ''' </summary>
    Public MinSpans As Integer
    Public MaxSpans As Integer

    '计算变量
    Public PierStartString As String '墩柱起始里程标
    ''' <summary>
    ''' SpanNum+1 labels, one per pier, filled by GetPierString.
    ''' </summary>
    Public PierString() As String '墩柱里程标

    Public SpansCompose As String '跨度概算组成，如：10+10+10
    'GetAllData获取
    Public BeamLeftH() As Double '左侧梁高
    Public BeamRightH() As Double '右侧梁高
    Public SupportLH() As Double '左侧支座厚
    Public supportRH() As Double '右侧支座厚
    Public PadStoneLH() As Double '左侧垫石高
    Public PadStoneRH() As Double '右侧垫石高
    Public LeftSideHeight As Double '左侧梁侧面高
    Public RightSideHeight As Double '右侧梁侧面高
    Public supportNum As Integer '支座数量
    Public SupportH() As Double '支座厚
    Public PadH() As Double '垫石高
    Public SpecialXNum As Integer '特征点数
    Public SpecialXi() As Double '特征点X坐标
    Public LeftGap As Double '梁左间隙
    Public RightGap As Double '梁右间隙
    ''' <summary>
    ''' Start and end X of each span, measured from 0 at the left end of the first span;
    ''' GetSpanLength searches these.
    ''' </summary>
    Public SpanXI() As Double '左侧X坐标
    Public SpanXJ() As Double '右侧X坐标
    Public topHI() As Double  '顶面高左端标高
    Public topHJ() As Double  '顶面高右端标高
    ''' <summary>
    ''' SpanNum+1 pier positions; the outer two are pushed outward by LeftGap and RightGap.
    ''' </summary>
    Public PierCenterX() As Double '墩台中心坐标
    ''' <summary>
    ''' Interior piers only; Nothing when there is a single span.
    ''' </summary>
    Public MidPierCenterX() As Double

    Public ItemPath As String
    '文件位置
    Public BeamIndex As String


    Sub New(ByVal ItemPath As String, ByVal BeamIndex As String)
        Me.ItemPath = ItemPath
        Me.BeamIndex = BeamIndex
    End Sub
    Private mNoBeam As Boolean
    ''' <summary>
    ''' ItemPath is concatenated directly, so it must already end with a path separator.
    ''' </summary>
    ReadOnly Property FileName() As String
        Get
            Return ItemPath & "共用\梁\" & BeamIndex & "_bms.bin"
        End Get
    End Property
    ''' <summary>
    ''' Set True by Input when the beam file is absent, so callers can skip this beam.
    ''' </summary>
    Public Property NoBeam() As Boolean
        Get
            Return mNoBeam
        End Get
        Set(ByVal s As Boolean)
            mNoBeam = s
        End Set
    End Property

    Public Sub Input()
        ' A failed read or conversion leaves the field at its prior value and continues, so a
        ' short file yields partial data rather than an exception.
        On Error Resume Next
        Dim i As Integer
        Dim x() As String = Nothing

        If Not File.Exists(FileName) Then
            MsgBox("没有" & BeamIndex & " 梁部数据!")
            NoBeam = True
            Exit Sub
        End If
        ' Reading starts at byte 1, and FileGetObject takes values purely by position, so this
        ' order must match Write field for field.
        FileOpen(2, FileName, OpenMode.Binary)
        Seek(2, 1)
        FileGetObject(2, LengthSec)
        FileGetObject(2, DrawingIndex)
        FileGetObject(2, Classify)
        FileGetObject(2, Type)
        FileGetObject(2, TrackToTop)
        FileGetObject(2, InputSupportH)
        FileGetObject(2, InputPadH)
        FileGetObject(2, conMethod)
        FileGetObject(2, FirstDeadLoad)
        FileGetObject(2, SecondDeadLoad)
        FileGetObject(2, InputGap)
        ' LeftGap and RightGap later offset the two end piers in GetAllData.
        Maths.Array.GetTwoString(InputGap, LeftGap, RightGap)
        FileGetObject(2, Concrete)
        FileGetObject(2, TopWideth)
        FileGetObject(2, MinSpans)
        FileGetObject(2, MaxSpans)
        FileGetObject(2, LeftRabbetX)
        FileGetObject(2, LeftRabbetY)
        FileGetObject(2, LeftRootDx)
        FileGetObject(2, LeftRootDy)
        FileGetObject(2, LeftSideDx)
        FileGetObject(2, LeftSideDy)
        FileGetObject(2, RightRabbetX)
        FileGetObject(2, RightRabbetY)
        FileGetObject(2, RightRootDx)
        FileGetObject(2, RightRootDy)
        FileGetObject(2, RightSideDx)
        FileGetObject(2, RightSideDy)

        ' SumL accumulates below, so it is cleared first or a second Input call would add onto the
        ' old total.
        SumL = 0
        If TopWideth = 0 Then TopWideth = 10

        If LengthSec = "等高度梁" Then
            FileGetObject(2, InputBeamH)
            FileGetObject(2, InputBeamLength)
            FileGetObject(2, LeftSupportToSide)
            FileGetObject(2, RightSupportToSide)

            ' The span count is the number of parts in the length list, and each part is converted
            ' to a span length.
            x = Maths.Array.ApartString(InputBeamLength)
            If x IsNot Nothing Then
                SpanNum = UBound(x) + 1
            Else
                MsgBox("没有梁部跨长数据")
                ' Leaving here closes the file and skips GetAllData, so the derived arrays stay
                ' unset.
                FileClose(2)
                Exit Sub
            End If
            ReDim SpansL(SpanNum - 1)
            For i = 0 To SpanNum - 1
                SpansL(i) = CDbl(x(i))
                SumL = SumL + SpansL(i)
                If MaxSpansL < SpansL(i) Then MaxSpansL = SpansL(i)
            Next
            MaxBeamH = InputBeamH
            LeftSideHeight = InputBeamH
            RightSideHeight = InputBeamH
        Else
            FileGetObject(2, SpanNum)
            ReDim SpansL(SpanNum - 1)
            ReDim LowCurve(SpanNum - 1)
            ' Starts below any real height so the first record's heights always replace it.
            MaxBeamH = -9999
            For i = 0 To SpanNum - 1
                FileGetObject(2, LowCurve(i).A1)
                FileGetObject(2, LowCurve(i).A2)
                FileGetObject(2, LowCurve(i).A3)
                FileGetObject(2, LowCurve(i).A4)
                FileGetObject(2, LowCurve(i).H1)
                FileGetObject(2, LowCurve(i).H2)
                FileGetObject(2, LowCurve(i).H3)
                FileGetObject(2, LowCurve(i).CurveType)
                If MaxBeamH < LowCurve(i).H1 Then MaxBeamH = LowCurve(i).H1
                If MaxBeamH < LowCurve(i).H2 Then MaxBeamH = LowCurve(i).H2
                If MaxBeamH < LowCurve(i).H3 Then MaxBeamH = LowCurve(i).H3
            Next
            LeftSupportToSide = LowCurve(0).A1
            RightSupportToSide = LowCurve(SpanNum - 1).A1
            LeftSideHeight = LowCurve(0).H1
            RightSideHeight = LowCurve(SpanNum - 1).H1

            ' Example: A1=1, A2=2, A3=10, A4=2 gives 16 for an interior span but 14 for an end
            ' span, whose A1 lies outside the span as the support-to-side distance.
            For i = 0 To SpanNum - 1
                If i = 0 Or i = SpanNum - 1 Then
                    SpansL(i) = LowCurve(i).A2 + LowCurve(i).A3 + LowCurve(i).A4
                Else
                    SpansL(i) = LowCurve(i).A1 * 2 + LowCurve(i).A2 + LowCurve(i).A3 + LowCurve(i).A4
                End If
                SumL = SumL + SpansL(i)
                If MaxSpansL < SpansL(i) Then MaxSpansL = SpansL(i)
            Next
        End If

        FileClose(2)
        ' GetAllData indexes SpansL(0) and sizes arrays by SpanNum-1, so it only runs when at
        ' least one span was read.
        If SpanNum > 0 Then GetAllData()
    End Sub
    Private Sub GetAllData()
        On Error Resume Next
        Dim i As Integer
        Dim x() As String = Nothing

        ' One support entry and one feature point per span.
        supportNum = SpanNum
        SpecialXNum = supportNum
        ' This local shadows the field; Me.SumL below refers to the total from Input.
        Dim SumL As Double
        If LengthSec = "等高度梁" Then
            ReDim BeamLeftH(SpanNum - 1)
            ReDim BeamRightH(SpanNum - 1)
            For i = 0 To SpanNum - 1
                BeamLeftH(i) = InputBeamH
                BeamRightH(i) = InputBeamH
            Next

            ReDim SpecialXi(SpecialXNum - 1)
            SumL = 0
            ' Feature points are span midpoints: spans 10 and 20 give 5 and 20.
            For i = 0 To SpanNum - 1
                SumL = SumL + SpansL(i)
                SpecialXi(i) = SumL - SpansL(i) / 2
            Next
        Else
            ReDim BeamLeftH(SpecialXNum - 1)
            ReDim BeamRightH(SpecialXNum - 1)

            ' The last span's record is read mirrored, so its H3 becomes the left height and H1
            ' the right.
            For i = 0 To SpecialXNum - 1
                BeamLeftH(i) = LowCurve(i).H1
                BeamRightH(i) = LowCurve(i).H3
                If i = SpanNum - 1 Then
                    BeamLeftH(i) = LowCurve(i).H3
                    BeamRightH(i) = LowCurve(i).H1
                End If
            Next

            ReDim SpecialXi(SpecialXNum - 1)
            SumL = 0
            For i = 0 To SpanNum - 1
                SumL = SumL + SpansL(i)
                SpecialXi(i) = SumL - SpansL(i) / 2
                ' The first feature point moves to A2 from the beam's left end, and with more than
                ' one span the last moves to A2 from the right end of the total length.
                If i = 0 Then
                    SpecialXi(i) = LowCurve(i).A2
                End If
                If i = SpanNum - 1 And SpanNum > 1 Then
                    SpecialXi(i) = Me.SumL - LowCurve(i).A2
                End If
            Next
        End If
        '获取跨度概算组成
        SpansCompose = Int(SpansL(0))
        If SpanNum > 1 Then
            For i = 1 To SpanNum - 1
                SpansCompose = SpansCompose & "+" & Int(SpansL(i))
            Next
        End If
        SpansCompose = SpansCompose & "m"
        '左端支座厚
        '右端支座厚

        ReDim SupportLH(SpecialXNum - 1)
        ReDim supportRH(SpecialXNum - 1)
        ReDim PadStoneLH(SpecialXNum - 1)
        ReDim PadStoneRH(SpecialXNum - 1)
        ReDim SupportH(SpecialXNum - 1)
        ReDim PadH(SpecialXNum - 1)
        Dim n As Integer
        ' One value applies to every span end. Otherwise span i takes part i on its left and part
        ' i+1 on its right, so values a, b, c for two spans give a|b and b|c.
        x = Maths.Array.ApartString(InputSupportH)
        If x IsNot Nothing Then
            n = UBound(x) + 1
        Else
            MsgBox("没有支座数据")
            ' Leaving here also skips the pad-stone and coordinate arrays below.
            Exit Sub
        End If

        If n = 1 Then
            For i = 0 To SpanNum - 1
                SupportLH(i) = CDbl(x(0))
                supportRH(i) = CDbl(x(0))
            Next
        Else
            For i = 0 To SpanNum - 1
                SupportLH(i) = CDbl(x(i))
                supportRH(i) = CDbl(x(i + 1))
            Next

        End If
        Dim m As Integer
        x = Maths.Array.ApartString(InputPadH)
        If x IsNot Nothing Then
            m = UBound(x) + 1
        Else
            MsgBox("没有垫石数据")
            Exit Sub
        End If
        ' Pad-stone heights follow the same left/right scheme as supports, so both lists must have
        ' the same count.
        If m <> n Then
            MsgBox("梁部文件：<" & FileName & ">支座数量与垫石数量不符，程序终止！")
            Exit Sub
        End If
        If m = 1 Then
            For i = 0 To SpanNum - 1
                ' The text parts are converted implicitly to Double on assignment.
                PadStoneLH(i) = x(0)
                PadStoneRH(i) = x(0)
            Next
        Else
            For i = 0 To SpanNum - 1
                PadStoneLH(i) = x(i)
                PadStoneRH(i) = x(i + 1)
            Next
        End If

        ' Example: spans 10 and 20 with gaps 0.1 and 0.1 give piers at -0.1, 10 and 30.1, with
        ' spans 0 to 10 and 10 to 30.
        ReDim PierCenterX(SpanNum)
        ReDim SpanXI(SpanNum - 1)
        ReDim SpanXJ(SpanNum - 1)

        PierCenterX(0) = -LeftGap

        SumL = 0
        For i = 0 To SpanNum - 1
            SpanXI(i) = SumL
            SumL = SumL + SpansL(i)
            PierCenterX(i + 1) = SumL
            SpanXJ(i) = SumL

        Next
        PierCenterX(SpanNum) = PierCenterX(SpanNum) + RightGap

        If SpanNum > 1 Then
            ' Copies PierCenterX indices 1 through SpanNum-1, giving SpanNum-1 interior pier
            ' positions.
            ReDim MidPierCenterX(UBound(PierCenterX) - 2)
            For i = 1 To UBound(PierCenterX) - 1
                MidPierCenterX(i - 1) = PierCenterX(i)
            Next
        Else
            MidPierCenterX = Nothing
        End If

    End Sub

    '获取支座中心坐标
    Public Function GetSupportCenterX() As Double()
        ' SpanNum+1 support centres: the inner ones are span boundaries and the outer ones sit
        ' inside the beam ends, so spans 10 and 20 with end distances 0.5 and 0.6 give 0.5, 10 and
        ' 29.4.
        Dim a() As Double '支座中心坐标
        ReDim a(SpanNum)
        a(0) = LeftSupportToSide
        Dim SumL As Double = 0
        For i = 0 To SpanNum - 2
            SumL = SumL + SpansL(i)
            a(i + 1) = SumL
        Next
        a(SpanNum) = Me.SumL - RightSupportToSide
        Return a
    End Function

    Public Sub Write()
        ' Writes the fields in exactly the order Input reads them; for "等高度梁" no span count is
        ' stored because Input rebuilds it from InputBeamLength.
        FileOpen(3, FileName, OpenMode.Binary)

        FilePutObject(3, LengthSec)
        FilePutObject(3, DrawingIndex)
        FilePutObject(3, Classify)
        FilePutObject(3, Type)
        FilePutObject(3, TrackToTop)
        FilePutObject(3, InputSupportH)
        FilePutObject(3, InputPadH)
        FilePutObject(3, conMethod)
        FilePutObject(3, FirstDeadLoad)
        FilePutObject(3, SecondDeadLoad)
        FilePutObject(3, InputGap)
        FilePutObject(3, Concrete)
        FilePutObject(3, TopWideth)
        FilePutObject(3, MinSpans)
        FilePutObject(3, MaxSpans)
        FilePutObject(3, LeftRabbetX)
        FilePutObject(3, LeftRabbetY)
        FilePutObject(3, LeftRootDx)
        FilePutObject(3, LeftRootDy)
        FilePutObject(3, LeftSideDx)
        FilePutObject(3, LeftSideDy)

        FilePutObject(3, RightRabbetX)
        FilePutObject(3, RightRabbetY)
        FilePutObject(3, RightRootDx)
        FilePutObject(3, RightRootDy)
        FilePutObject(3, RightSideDx)
        FilePutObject(3, RightSideDy)

        Dim i As Integer
        If LengthSec = "等高度梁" Then
            FilePutObject(3, InputBeamH)
            FilePutObject(3, InputBeamLength)
            FilePutObject(3, LeftSupportToSide)
            FilePutObject(3, RightSupportToSide)
        Else
            FilePutObject(3, SpanNum)

            For i = 0 To SpanNum - 1
                FilePutObject(3, LowCurve(i).A1)
                FilePutObject(3, LowCurve(i).A2)
                FilePutObject(3, LowCurve(i).A3)
                FilePutObject(3, LowCurve(i).A4)
                FilePutObject(3, LowCurve(i).H1)
                FilePutObject(3, LowCurve(i).H2)
                FilePutObject(3, LowCurve(i).H3)
                FilePutObject(3, LowCurve(i).CurveType)
            Next
        End If

        FileClose(3)
    End Sub

    Public Function GetPierString(ByVal StartPierIndex As String) As String()
        Dim i As Integer
        On Error Resume Next
        Dim OneChar As String, numstr As String, PierStartNum As Integer
        Dim TempPierQ As String

        ' One label per pier, so SpanNum+1 entries.
        ReDim PierString(SpanNum)
        numstr = ""
        TempPierQ = ""

        ' A missing, empty or single-space start label falls back to "0", giving labels "0", "1",
        ' "2" and so on.
        If StartPierIndex = Nothing Then GoTo Default1
        If StartPierIndex = "" Then GoTo Default1
        If StartPierIndex = " " Then GoTo Default1
        GoTo begin1
Default1:
        StartPierIndex = "0"

begin1:
        ' Non-digit characters are gathered as the prefix and digits as the number, wherever they
        ' occur, so "A1B2" gives prefix "AB" and number 12.
        For i = 1 To Len(StartPierIndex)
            OneChar = Mid(StartPierIndex, i, 1)
            If Asc(OneChar) < 48 Or Asc(OneChar) > 57 Then
                TempPierQ = TempPierQ & OneChar
            ElseIf Asc(OneChar) >= 48 And Asc(OneChar) <= 57 Then
                numstr = numstr & OneChar
            End If
        Next i

        ' With no digits CInt fails, and under On Error Resume Next PierStartNum stays 0.
        PierStartNum = CInt(numstr)

        ' Example: "P3" with two spans gives "P3", "P4" and "P5".
        For i = 0 To SpanNum
            PierString(i) = TempPierQ & CStr(PierStartNum + i)
        Next

        Return PierString

    End Function
    '获取里程桩号X对应的跨距
    Public Function GetSpanLength(ByVal X As Double) As Double
        Dim i As Integer
        If X <= 0 Then
            Return SpansL(0)
        ElseIf X >= SumL Then
            Return SpansL(SpanNum - 1)
        Else
            For i = 0 To SpanNum - 1
                If X >= SpanXI(i) And X <= SpanXJ(i) Then
                    Return SpansL(i)
                End If
            Next
        End If
    End Function
End Class
