' Holds one beam's outer cross-section dimensions, loads and saves them as a fixed-order binary
' record, and derives geometry from them. Input reads the file, normalizes a few values, and
' parses the deck cross-slope text with GetTopi. It then calls ChangeTopi, which turns segment
' lengths into cumulative break positions. GetTopLine (through TopPLine) builds the deck polyline
' from those arrays. The web-point and bottom-width methods rely on that polyline. Write stores
' the same field sequence back, and TheSame compares two sections field by field with a 0.001
' tolerance.
Imports Entity
Imports Maths
Public Class OutSectionData
    Public Index As String
    Public LeftWidth As Double
    Public RightWidth As Double
    Public LeftArmLength As Double
    Public RightArmLength As Double
    Public LeftL As Double  '左翼缘板宽度（line6）
    Public LeftD1 As Double '左第一斜撑长
    Public LeftD2 As Double  '左第二斜撑长
    Public LeftD0 As Double
    Public LeftH1 As Double '起点高度
    Public LeftH2 As Double
    Public LeftH3 As Double
    Public LeftSideDx As Double
    Public LeftSideDy As Double
    Public LeftDx1, LeftDy1 As Double
    Public LeftDx2, LeftDy2 As Double
    Public Lefti1 As Double '顶板横坡
    Public Lefti2 As Double  '底板横坡
    Public LeftSideTransition As Double
    Public RightL As Double  '右翼缘板宽度（line6）
    Public RightD1 As Double
    Public RightD2 As Double
    Public RightD0 As Double
    Public RightH1 As Double
    Public RightH2 As Double
    Public RightH3 As Double
    Public RightsideDx As Double
    Public RightsideDy As Double
    Public RightDx1 As Double
    Public RightDx2, RightDy1, RightDy2 As Double
    Public Righti1 As Double '顶板横坡
    Public Righti2 As Double  '底板横坡

    Public lHoofH As Double
    Public lHoofDx As Double
    Public lHoofDy As Double
    Public rHoofH As Double
    Public rHoofDx As Double
    Public rHoofDy As Double
    ''' <summary>
    ''' This is a Short while the left counterpart is a Double, so the two occupy different byte
    ''' counts in the binary record; changing any field's type changes the file layout read by
    ''' Input.
    ''' </summary>
    Public RightSideTransition As Short
    ''' <summary>
    ''' These hold the cross-slope values and segment lengths as text for GetTopi. They are what
    ''' Write persists; the Topi and TopXi arrays are never written.
    ''' </summary>
    Public iInputed As String
    Public ixInputed As String
    ''' <summary>
    ''' TopPtNum stays 0 until Input has run ChangeTopi, and GetTopLine returns Nothing in that
    ''' state. After that, TopXi(i) is a cumulative position across the deck and Topi(i) is the
    ''' slope of the piece ending there.
    ''' </summary>
    Public TopPtNum As Integer
    Public Topi() As Double
    Public TopXi() As Double
    Public TopYi() As Double

    Public ItemPath As String
    Public BeamIndex As String
    Public SecID As String
    Public Angle As Double
    Public ToCenter As Double

    Public LeftHalfHoleDiameter As Double
    Public LeftHalfHoleToSideX As Double
    Public RightHalfHoleDiameter As Double
    Public RightHalfHoleToSideX As Double

    Public X0 As Double  '断面起点的里程

    Public Sub New()

    End Sub

    Public Sub New(ByVal ItemPath As String, ByVal BeamIndex As String, ByVal SecID As String)
        Me.ItemPath = ItemPath
        Me.BeamIndex = BeamIndex
        Me.SecID = SecID
    End Sub

    ''' <summary>
    ''' Builds the section file path by plain concatenation, so ItemPath must already end with a
    ''' path separator.
    ''' </summary>
    Public ReadOnly Property FileName() As String
        Get
            Return ItemPath & "共用\梁\" & BeamIndex & "_截面\" & SecID & "_oub.sec"
        End Get
    End Property

    Private mBeamH As Double
    Public Property BeamH() As Double
        Get
            Return mBeamH
        End Get
        Set(ByVal value As Double)
            mBeamH = value
        End Set
    End Property

    ''' <summary>
    ''' Each access rebuilds a new polyline through GetTopLine, so callers that read it twice do the
    ''' work twice.
    ''' </summary>
    Public ReadOnly Property TopPLine() As PLine
        Get
            Return GetTopLine()
        End Get
    End Property

    ''' <summary>
    ''' Returns LeftD2, or -LeftDx1 when LeftD2 is 0. Together with LeftL2 and LeftL3 the three
    ''' always add up to LeftD1: for D1=2, D2=1.2, Dx1=0.3 they are 1.2, 0.5 and 0.3; with D2=0 they
    ''' are -0.3, 2 and 0.3.
    ''' </summary>
    Public ReadOnly Property LeftL1() As Double
        Get
            Dim T As Double = LeftD2
            If LeftD2 = 0 Then
                T -= LeftDx1
            End If
            Return T
        End Get
    End Property

    Public ReadOnly Property LeftL2() As Double
        Get
            Return LeftD1 - LeftL1 - LeftDx1
        End Get
    End Property

    Public ReadOnly Property LeftL3() As Double
        Get
            Return LeftDx1
        End Get
    End Property


    ''' <summary>
    ''' Mirrors LeftL1 for the right side, with the same sum rule against RightD1.
    ''' </summary>
    Public ReadOnly Property RightL1() As Double
        Get
            Dim T As Double = RightD2
            If RightD2 = 0 Then
                T -= RightDx1
            End If
            Return T
        End Get
    End Property

    Public ReadOnly Property RightL2() As Double
        Get
            Return RightD1 - RightL1 - RightDx1
        End Get
    End Property

    Public ReadOnly Property RightL3() As Double
        Get
            Return RightDx1
        End Get
    End Property

    ''' <summary>
    ''' The two LastLength sums together give the TotalWidth used by ChangeTopi and GetTopLine for
    ''' the full deck width.
    ''' </summary>
    Public ReadOnly Property LeftLastLength() As Double
        Get
            Return LeftL + LeftD0
        End Get
    End Property

    Public ReadOnly Property RightLastLength() As Double
        Get
            Return RightL + RightD0
        End Get
    End Property

    ''' <summary>
    ''' A missing file only shows a message and returns, leaving every field and TopPtNum as they
    ''' were, so TopPLine stays Nothing on a fresh object.
    ''' </summary>
    Public Sub Input()
        If IO.File.Exists(FileName) = False Then
            MsgBox("没有" & FileName & " 梁的外截面数据!")
            Exit Sub
        End If

        Dim i As Integer
        ' Any read error is skipped silently and the remaining reads carry on, so a short or
        ' damaged file leaves later fields at their previous values.
        On Error Resume Next
        FileOpen(17, FileName, OpenMode.Binary)
        '前面还有一个字符
        Seek(17, 1)
        ' The read order here must match Write exactly; each value is read by its field's declared
        ' type.
        FileGetObject(17, LeftL)
        FileGetObject(17, LeftD1)
        FileGetObject(17, LeftD2)
        FileGetObject(17, LeftD0)
        FileGetObject(17, LeftH1)
        FileGetObject(17, LeftH2)
        FileGetObject(17, LeftH3)
        FileGetObject(17, LeftSideDx)
        FileGetObject(17, LeftSideDy)
        FileGetObject(17, LeftDx1)
        FileGetObject(17, LeftDy1)
        FileGetObject(17, LeftDx2)
        FileGetObject(17, LeftDy2)
        FileGetObject(17, Lefti1)
        FileGetObject(17, Lefti2)

        FileGetObject(17, lHoofH)
        FileGetObject(17, lHoofDx)
        FileGetObject(17, lHoofDy)
        FileGetObject(17, LeftSideTransition)

        FileGetObject(17, RightL)
        FileGetObject(17, RightD1)
        FileGetObject(17, RightD2)
        FileGetObject(17, RightD0)
        FileGetObject(17, RightH1)
        FileGetObject(17, RightH2)
        FileGetObject(17, RightH3)
        FileGetObject(17, RightsideDx)
        FileGetObject(17, RightsideDy)
        FileGetObject(17, RightDx1)
        FileGetObject(17, RightDx2)
        FileGetObject(17, RightDy1)
        FileGetObject(17, RightDy2)
        FileGetObject(17, Righti1)
        FileGetObject(17, Righti2)

        FileGetObject(17, rHoofH)
        FileGetObject(17, rHoofDx)
        FileGetObject(17, rHoofDy)
        FileGetObject(17, RightSideTransition)
        FileGetObject(17, iInputed)
        FileGetObject(17, ixInputed)
        FileGetObject(17, LeftHalfHoleDiameter) '左半孔直径
        FileGetObject(17, LeftHalfHoleToSideX) '左半孔到外边线距离
        FileGetObject(17, RightHalfHoleDiameter) '右半孔直径
        FileGetObject(17, RightHalfHoleToSideX) '右半孔到外边线距离
        FileClose(17)

        ' An empty or blank text of up to three spaces means no slopes were entered. The deck then
        ' becomes one flat piece spanning the whole width.
        If ixInputed = Nothing Or ixInputed = "" Or ixInputed = " " Or ixInputed = "  " Or ixInputed = "   " Then
            TopPtNum = 1
            ReDim Topi(TopPtNum - 1)
            ReDim TopXi(TopPtNum - 1)
            Topi(0) = 0
            ' The +10 only needs to exceed the real width, because ChangeTopi replaces the last
            ' position with TotalWidth anyway.
            TopXi(0) = LeftL + LeftD0 + RightL + RightD0 + 10
        Else
            GetTopi(iInputed, ixInputed, Topi, TopXi)
        End If

        ' Any cross-slope whose magnitude exceeds 0.1 only triggers a warning and is kept as read.
        For i = 0 To UBound(Topi)
            If Math.Abs(Topi(i)) > 0.1 Then
                MsgBox("顶板横坡数据" & Topi(i) & "有误")
            End If
        Next
        ' Keeps H2 from being below H1 on both sides.
        If LeftH2 < LeftH1 Then
            LeftH2 = LeftH1
        End If
        If RightH2 < RightH1 Then RightH2 = RightH1

        ' A second strut length equal to the first, within 0.001, is treated as absent, which
        ' switches LeftL1 and RightL1 to their -Dx1 branch.
        If Math.Abs(LeftD1 - LeftD2) < 0.001 Then
            LeftD2 = 0
        End If
        If Math.Abs(RightD1 - RightD2) < 0.001 Then
            RightD2 = 0
        End If

        LeftWidth = LeftL
        RightWidth = RightL
        LeftArmLength = LeftD1
        RightArmLength = RightD1
        ' Must come last, since it reads the widths and the parsed arrays. Calling it again would
        ' shift the arrays by one more leading point, and only Input calls it.
        ChangeTopi()
    End Sub

    ''' <summary>
    ''' Writes the fields in the same sequence Input reads them. Errors are skipped until the report
    ''' after FileClose.
    ''' </summary>
    Public Sub Write()
        On Error Resume Next
        FileOpen(16, FileName, OpenMode.Binary)
        Seek(16, 1)
        FilePutObject(16, LeftL)
        FilePutObject(16, LeftD1)
        FilePutObject(16, LeftD2)
        FilePutObject(16, LeftD0)

        ' This and the H2 adjustment below run after their fields are already written. They change
        ' only the in-memory values, not what goes into the file.
        If Math.Abs(LeftD1 - LeftD2) < 0.001 Then
            LeftD2 = 0
        End If

        FilePutObject(16, LeftH1)
        FilePutObject(16, LeftH2)
        If LeftH2 < 0.001 Then LeftH2 = LeftH1
        FilePutObject(16, LeftH3)
        FilePutObject(16, LeftSideDx)
        FilePutObject(16, LeftSideDy)
        FilePutObject(16, LeftDx1)
        FilePutObject(16, LeftDy1)
        FilePutObject(16, LeftDx2)
        FilePutObject(16, LeftDy2)
        FilePutObject(16, Lefti1)
        FilePutObject(16, Lefti2)

        FilePutObject(16, lHoofH)
        FilePutObject(16, lHoofDx)
        FilePutObject(16, lHoofDy)
        FilePutObject(16, LeftSideTransition)

        FilePutObject(16, RightL)
        FilePutObject(16, RightD1)
        FilePutObject(16, RightD2)

        If Math.Abs(RightD1 - RightD2) < 0.001 Then
            RightD2 = 0
        End If

        FilePutObject(16, RightD0)
        FilePutObject(16, RightH1)
        FilePutObject(16, RightH2)
        If RightH2 < 0.001 Then
            RightH2 = RightH1
        End If
        FilePutObject(16, RightH3)
        FilePutObject(16, RightsideDx)
        FilePutObject(16, RightsideDy)
        FilePutObject(16, RightDx1)
        FilePutObject(16, RightDx2)
        FilePutObject(16, RightDy1)
        FilePutObject(16, RightDy2)
        FilePutObject(16, Righti1)
        FilePutObject(16, Righti2)

        FilePutObject(16, rHoofH)
        FilePutObject(16, rHoofDx)
        FilePutObject(16, rHoofDy)
        FilePutObject(16, RightSideTransition)
        FilePutObject(16, iInputed)
        FilePutObject(16, ixInputed)
        FilePutObject(16, LeftHalfHoleDiameter) '左半孔直径
        FilePutObject(16, LeftHalfHoleToSideX) '左半孔到外边线距离
        FilePutObject(16, RightHalfHoleDiameter) '右半孔直径
        FilePutObject(16, RightHalfHoleToSideX)

        FileClose(16)
        ' Err still holds the first error skipped under Resume Next, so one message covers any
        ' failed write.
        If Err.Number <> 0 Then MsgBox(FileName & " 梁的外截面数据保存失败：" & Err.Description)


    End Sub

    '由TopPtNum,Topi(),TopXi()生成TopXi(),Topi()
    Private Sub ChangeTopi()
        ' Prepends a zero point and accumulates lengths. Slopes {0.02,-0.02} with lengths {5,5}
        ' and a total width of 11 become positions {0,5,11} with slopes {0,0.02,-0.02} and
        ' TopPtNum 3. TopXi must have at least as many entries as Topi.
        Dim i As Integer
        Dim TotalWidth, SumTopX As Double
        Dim topix() As Double
        Dim newTopi() As Double
        ReDim topix(UBound(Topi) + 1)
        ReDim newTopi(UBound(Topi) + 1)
        TotalWidth = LeftL + LeftD0 + RightL + RightD0
        topix(0) = 0
        newTopi(0) = 0
        SumTopX = 0
        For i = 1 To UBound(newTopi)
            SumTopX += TopXi(i - 1)
            topix(i) = SumTopX
            newTopi(i) = Topi(i - 1)
        Next
        TopXi = topix.Clone
        Topi = newTopi.Clone
        TopPtNum = UBound(Topi) + 1

        ' The last position is forced to the full deck width, whatever the entered lengths sum to.
        TopXi(UBound(TopXi)) = TotalWidth
    End Sub

    '已知TopXi() ,得中点到外边线的顶板横坡
    Public Function GetMidTopi(ByVal Topi() As Double, ByVal topXi() As Double, ByVal Xi As Double) As Double
        ' Finds the piece whose range (topXi(i-1), topXi(i)] contains Xi. A position at or before
        ' the first point, or beyond the last, matches no piece and yields the Double default 0.
        ' With positions {0,5,11}, Xi=5 gives Topi(1) and Xi=7 gives Topi(2).
        Dim i As Integer
        For i = 1 To UBound(topXi)
            ' A break point takes the slope of the piece that ends there, as GetTopLine does.
            If Xi > topXi(i - 1) And Xi <= topXi(i) Then
                Return Topi(i)
            End If
        Next
    End Function

    '梁全宽不一定，所以按照比例增加断面数
    Sub GetMidTopi(ByVal XA As Double, ByVal TopiA() As Double, ByVal topXiA() As Double, _
                   ByVal XB As Double, ByVal TopiB() As Double, ByVal topXiB() As Double, _
           ByVal XM As Double, ByVal TopWidth As Double, _
             ByRef Midi() As Double, ByRef MidXi() As Double)
        ' Interpolates the deck cross-slopes for a section at station XM from sections A at XA and
        ' B at XB. Break points are matched by their fraction of each section's width, because the
        ' two widths can differ.
        Dim Midi1 As Double
        Dim TopWidth1 As Double
        Dim Midi2 As Double
        Dim TopWidth2 As Double
        Dim i As Integer
        Dim Num As Integer
        Num = UBound(topXiA) + 1 + UBound(topXiB) + 1

        ReDim Midi(Num - 1 - 1)
        ReDim MidXi(Num - 1)

        Dim ratioArray() As Double
        ReDim ratioArray(Num - 1)
        Dim aIndex As Integer = 0
        For i = 0 To UBound(topXiA)
            ' Each break position is divided by that section's last position, its full width, so
            ' ratios run from 0 to 1 and a zero width would divide by zero.
            ratioArray(aIndex) = topXiA(i) / topXiA(UBound(topXiA))
            aIndex += 1
        Next
        For i = 0 To UBound(topXiB)
            ratioArray(aIndex) = topXiB(i) / topXiB(UBound(topXiB))
            aIndex += 1
        Next
        ' The ratios from both sections are passed to RejectSame with a 0.001 tolerance. The loop
        ' below then runs over whatever bounds the array has afterwards.
        Maths.Array.RejectSame(ratioArray, 0.001)

        For i = 0 To UBound(ratioArray)
            TopWidth1 = ratioArray(i) * topXiA(UBound(topXiA))
            Midi1 = GetMidTopi(TopiA, topXiA, TopWidth1)
            TopWidth2 = ratioArray(i) * topXiB(UBound(topXiB))
            Midi2 = GetMidTopi(TopiB, topXiB, TopWidth2)
            MidXi(i) = ratioArray(i) * TopWidth

            ' This is linear interpolation by station and requires XA and XB to differ. With
            ' Midi1=0.02, Midi2=0.04, XA=0, XB=10 and XM=5 the result is 0.03.
            Midi(i) = Midi1 + (Midi2 - Midi1) / (XB - XA) * (XM - XA)
        Next
    End Sub


    '根据文本得出数组
    Public Shared Sub GetTopi(ByVal iString As String, ByVal ixString As String, _
                              ByRef topi() As Double, ByRef Topix() As Double, _
             Optional ByRef Err As Boolean = False)
        ' Splits both texts with ApartString and converts every piece with CDbl. An unparsable
        ' piece stops conversion at that point and leaves the arrays partly filled.
        Dim Data() As String = Nothing
        Dim i As Integer

        ' This parameter hides the Err object inside this method. Input calls without it, so parse
        ' failures are not reported there.
        Err = False
        Try
            Data = Maths.Array.ApartString(iString)
            ReDim topi(UBound(Data))
            For i = 0 To UBound(Data)
                topi(i) = CDbl(Data(i))
            Next

            Data = Maths.Array.ApartString(ixString)
            ReDim Topix(UBound(Data))
            For i = 0 To UBound(Data)
                Topix(i) = CDbl(Data(i))
            Next

        Catch ex As Exception
            Err = True
        End Try
        Try
            ' Slope and position counts must match. UBound on an array that was never sized
            ' throws, which is caught here and also marks failure.
            If UBound(Topix) <> UBound(topi) Then
                Err = True
            End If
        Catch ex As Exception
            Err = True

        End Try
    End Sub

    '根据TopPtNum, Topi() , TopiX()  ,获TopLine
    Private Function GetTopLine() As PLine
        ' Point 0 sits at (0,0), and each later point rises by its piece's width times its slope.
        ' With positions {0,5,11} and slopes {0,0.02,-0.02} the points are (5,0.1) and (11,-0.02).
        ' At least two points are required for the PtNum-2 index below.
        Dim PL As New PLine
        Dim i As Integer
        If TopPtNum = 0 Then
            Return Nothing
        End If

        With PL
            .PtNum = TopPtNum
            .NewPoint(.PtNum)
            .Pt(0).Pt(0) = 0
            .Pt(0).Pt(1) = 0
            For i = 1 To .PtNum - 1
                .Pt(i).Pt(0) = TopXi(i)
                ' Two break points closer than 0.001 form a vertical step, and the slope value is
                ' added directly as a height change.
                If TopXi(i) - TopXi(i - 1) < 0.001 Then
                    .Pt(i).Pt(1) = .Pt(i - 1).Pt(1) + Topi(i)
                Else
                    .Pt(i).Pt(1) = .Pt(i - 1).Pt(1) + _
                        (.Pt(i).Pt(0) - .Pt(i - 1).Pt(0)) * Topi(i)
                End If
            Next
        End With

        ' The final point is recomputed from the second-to-last point at the full width. Because
        ' ChangeTopi already set the last position to TotalWidth, this matches the loop's result.
        Dim TotalWidth, preX, tmpy As Double
        TotalWidth = LeftL + LeftD0 + RightL + RightD0
        preX = PL.Pt(PL.PtNum - 2).Pt(0)
        PL.Pt(PL.PtNum - 1).Pt(0) = TotalWidth
        PL.Pt(PL.PtNum - 1).Pt(1) = PL.Pt(PL.PtNum - 2).Pt(1) + _
            (TotalWidth - preX) * Topi(UBound(Topi))


        ' Moves the origin so x is measured from LeftL+LeftD0 along the deck. The y values are
        ' relative to the deck height at x=LeftL before the shift. For LeftL=3 and LeftD0=0.5, the
        ' left edge moves from x=0 to x=-3.5.
        tmpy = PL.GetMidYFromX(LeftL)
        For i = 0 To PL.PtNum - 1
            PL.Pt(i).Pt(0) = PL.Pt(i).Pt(0) - LeftL - LeftD0
            PL.Pt(i).Pt(1) -= tmpy
        Next
        Return PL
    End Function

    '获取以梁底面内边线为基准面的顶板最高点
    Function GetTopY() As Double
        ' Returns the largest y of the shifted deck polyline, with -1000 as the floor when no
        ' point is higher.
        Dim i As Integer
        Dim PL As PLine = GetTopLine()
        Dim MaxY As Double = -1000
        ' With no deck line (no section read) there are no points, as for MaxTopY.
        If PL Is Nothing Then Return MaxY
        For i = 0 To PL.PtNum - 1
            If MaxY < PL.Pt(i).Pt(1) Then
                MaxY = PL.Pt(i).Pt(1)
            End If
        Next
        Return MaxY
    End Function

    '获取腹板顶内点
    Public Function GetLeftWebTopPt() As Double()
        ' Sets x at -(LeftL - LeftD1), since the width and arm fields are copies of those. The
        ' point sits LeftH3 below the deck there; for LeftL=3 and LeftD1=2 that is x=-1. The third
        ' element stays 0.
        If Me.TopPLine Is Nothing Then Return Nothing
        Dim Pt(2) As Double
        Pt(0) = -(Me.LeftWidth - Me.LeftArmLength)
        Pt(1) = Me.TopPLine.GetMidYFromX(Pt(0)) - Me.LeftH3
        Return Pt
    End Function

    Public Function GetRightWebTopPt() As Double()
        If Me.TopPLine Is Nothing Then Return Nothing
        Dim Pt(2) As Double
        Pt(0) = Me.RightWidth - Me.RightArmLength
        Pt(1) = Me.TopPLine.GetMidYFromX(Pt(0)) - Me.RightH3
        Return Pt
    End Function

    '获取腹板底内点
    Public Function GetLeftWebLowPt(ByVal BeamH As Double) As Double()
        ' The left web goes down from its top point at an angle of atan|Lefti1| off vertical. That
        ' gives a slope of -1/|Lefti1|, for example -4 for Lefti1=0.25, so the web moves toward +x
        ' as it descends. The bottom point is where it meets a line through (0,-|BeamH|) with
        ' slope Lefti2.
        Dim pa1, pa2 As Double
        Dim BottomPt As Double()
        Dim StartPt As Double()
        Dim BottomSlope As Double
        Dim BottomLinePt As Double()
        Dim WebSlope As Double
        StartPt = Me.GetLeftWebTopPt()
        pa1 = Math.PI / 2
        pa2 = Math.Atan(Math.Abs(Me.Lefti1))
        ' When Lefti1 is 0 the angle is exactly π/2, whose tangent is a very large finite Double,
        ' so the web is treated as practically vertical.
        WebSlope = Math.Tan(pa1 + pa2 + 0.00000000000000000001)
        ReDim BottomLinePt(2)
        BottomLinePt(0) = 0
        ' The BeamH parameter here hides the BeamH property; only the value passed in sets the
        ' bottom line's depth.
        BottomLinePt(1) = -Math.Abs(BeamH)
        BottomSlope = Me.Lefti2
        BottomPt = Cross.GetIntersection(StartPt, WebSlope, BottomLinePt, BottomSlope)
        Return BottomPt
    End Function

    Public Function GetRightWebLowPt(ByVal BeamH As Double) As Double()
        Dim pa1, pa2 As Double
        Dim BottomPt As Double()
        Dim StartPt As Double()
        Dim BottomSlope As Double
        Dim BottomLinePt As Double()
        Dim WebSlope As Double
        StartPt = Me.GetRightWebTopPt()
        pa1 = Math.PI / 2
        pa2 = Math.Atan(Math.Abs(Me.Righti1))
        ' Uses π/2 minus the angle, giving a slope of +1/|Righti1|, so the right web moves toward
        ' -x as it descends and the two webs converge downward.
        WebSlope = Math.Tan(pa1 - pa2 + 0.00000000000000000001)
        ReDim BottomLinePt(2)
        BottomLinePt(0) = 0
        BottomLinePt(1) = -Math.Abs(BeamH)
        BottomSlope = Me.Righti2
        BottomPt = Cross.GetIntersection(StartPt, WebSlope, BottomLinePt, BottomSlope)
        Return BottomPt
    End Function

    '获取底板宽
    Public Function GetBottomWideth(ByVal BeamH As Double)
        ' The bottom width is the horizontal distance between the two web bottom points. It has no
        ' declared return type, so it returns an Object holding a Double.
        Dim StartPt As Double()
        StartPt = GetLeftWebLowPt(BeamH)
        Dim EndPt As Double()
        EndPt = GetRightWebLowPt(BeamH)
        Return Math.Abs(EndPt(0) - StartPt(0))
    End Function

    Public Shared Function TheSame(ByVal SecI As OutSectionData, _
                                   ByVal SecJ As OutSectionData) As Boolean
        ' Each entry records whether one of 36 scalar dimensions matches within 0.001. The
        ' transition values, slope texts, slope arrays and half-hole fields take no part in the
        ' comparison.
        Dim Log(1000) As Boolean
        Dim i As Integer
        i = 0
        Log(i) = Math.Abs(SecI.LeftL - SecJ.LeftL) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.LeftD1 - SecJ.LeftD1) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.LeftD2 - SecJ.LeftD2) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.LeftD0 - SecJ.LeftD0) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.LeftH1 - SecJ.LeftH1) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.LeftH2 - SecJ.LeftH2) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.LeftH3 - SecJ.LeftH3) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.LeftSideDx - SecJ.LeftSideDx) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.LeftSideDy - SecJ.LeftSideDy) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.LeftDx1 - SecJ.LeftDx1) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.LeftDy1 - SecJ.LeftDy1) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.LeftDx2 - SecJ.LeftDx2) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.LeftDy2 - SecJ.LeftDy2) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.Lefti1 - SecJ.Lefti1) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.Lefti2 - SecJ.Lefti2) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.lHoofH - SecJ.lHoofH) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.lHoofDx - SecJ.lHoofDx) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.lHoofDy - SecJ.lHoofDy) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightL - SecJ.RightL) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightD1 - SecJ.RightD1) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightD2 - SecJ.RightD2) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightD0 - SecJ.RightD0) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightH1 - SecJ.RightH1) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightH2 - SecJ.RightH2) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightH3 - SecJ.RightH3) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightsideDx - SecJ.RightsideDx) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightsideDy - SecJ.RightsideDy) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightDx1 - SecJ.RightDx1) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightDy1 - SecJ.RightDy1) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightDx2 - SecJ.RightDx2) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.RightDy2 - SecJ.RightDy2) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.Righti1 - SecJ.Righti1) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.Righti2 - SecJ.Righti2) < 0.001 : i += 1

        Log(i) = Math.Abs(SecI.rHoofH - SecJ.rHoofH) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.rHoofDx - SecJ.rHoofDx) < 0.001 : i += 1
        Log(i) = Math.Abs(SecI.rHoofDy - SecJ.rHoofDy) < 0.001 : i += 1


        ' Trims the log to the entries actually filled, so the loop below checks only those 36
        ' flags and returns False on the first mismatch.
        ReDim Preserve Log(0 To i - 1)

        TheSame = True
        For i = 0 To UBound(Log)
            If Log(i) = False Then
                TheSame = False
                Exit For
            End If
        Next i
    End Function
End Class
