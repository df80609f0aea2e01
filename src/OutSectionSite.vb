' Holds the lengthwise layout of a sloped-web beam's cross-sections and returns section geometry
' blended for any position along the beam. Input reads the binary site file: a row count, then for
' each row a pier index, an offset string, a centre height, an angle in degrees and a section
' name. GetSiteData turns those rows into absolute, sorted positions in Site. GetDatas must run
' before the query methods: it calls Input, then either loads one OutSectionData per position or
' builds two plain end sections, and pins the first and last sections to 0 and Size.SumL. The Get*
' queries find the neighbouring Datas entries around a position and blend their values, and Write
' stores the raw rows back in the order Input reads them.
Imports Maths

''' <summary>
''' 斜腹板梁截面的线形尺寸
''' </summary>
''' <remarks></remarks>
Public Class OutSectionSite
    ''' <summary>
    ''' 几何线形数据类型
    ''' </summary>
    ''' <remarks></remarks>
    Structure SiteData
        ''' <summary>
        ''' 梁截面位置坐标
        ''' </summary>
        ''' <remarks></remarks>
        Dim Xi() As Double
        ''' <summary>
        ''' 截面的中心坐标
        ''' </summary>
        ''' <remarks></remarks>
        Dim CenterZ() As Double
        ''' <summary>
        ''' 输入的角度
        ''' </summary>
        ''' <remarks></remarks>
        Dim InputedAngle() As Double
        ''' <summary>
        ''' 截面平面的角度（倾角）
        ''' </summary>
        ''' <remarks></remarks>
        Dim Angle() As Double
        ''' <summary>
        ''' 中间截面的文件名称，该文件中保存着翼缘平面上的各点定义
        ''' </summary>
        ''' <remarks></remarks>
        Dim FileIndex() As String
        ''' <summary>
        ''' 截面数
        ''' </summary>
        ''' <remarks></remarks>
        Dim Count As Integer
    End Structure
    ''' <summary>
    ''' 几何线形数据
    ''' </summary>
    ''' <remarks></remarks>
    Public Site As SiteData

    ''' <summary>
    ''' 离散的各梁断面定义
    ''' </summary>
    ''' <remarks></remarks>
    Public Datas() As OutSectionData
    ''' <summary>
    ''' 梁的总体尺寸
    ''' </summary>
    ''' <remarks></remarks>
    Public Size As Data
    ''' <summary>
    ''' 起始的墩号，这里的墩序号从0开始，最后一个为SpanNum-1
    ''' </summary>
    ''' <remarks></remarks>
    Public PierID() As Integer
    ''' <summary>
    ''' 距离墩中心坐标，即横坐标为正的值表示在截面偏向墩右边，为负值表示偏左
    ''' </summary>
    ''' <remarks></remarks>
    Public Xk() As String
    ''' <summary>
    ''' 梁顶端的中心高度
    ''' </summary>
    ''' <remarks></remarks>
    Public Zk() As Double
    ''' <summary>
    ''' 横向截面夹角
    ''' </summary>
    ''' <remarks></remarks>
    Public Ak() As Double
    ''' <summary>
    ''' 截面文件名
    ''' </summary>
    ''' <remarks></remarks>
    Public SecID() As String

    ''' <summary>
    ''' ItemPath and BeamIndex are copied from Size in the constructor and start every path built
    ''' below; ItemPath is joined with nothing added between, so it must already end with a path
    ''' separator.
    ''' </summary>
    Public ItemPath As String
    Public BeamIndex As String
    ''' <summary>
    ''' Only stores the overall dimensions and path parts; no file is read until Input or GetDatas
    ''' is called.
    ''' </summary>
    Sub New(ByVal Size As Data)
        ItemPath = Size.ItemPath
        BeamIndex = Size.BeamIndex
        Me.Size = Size
    End Sub
    ''' <summary>
    ''' Set True by Input when the site file exists and False when no rows were read, and cleared by
    ''' GetDatas when the rows name no section files; it chooses between loading section files and
    ''' AutoData.
    ''' </summary>
    Private mOutSectionFile As Boolean
    Public Property OutSectionFile() As Boolean
        Get
            Return mOutSectionFile
        End Get
        Set(ByVal Value As Boolean)
            mOutSectionFile = Value
        End Set
    End Property
    ''' <summary>
    ''' 保存段面定义的文件名称
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Default Public Overridable ReadOnly Property SectionFileName(ByVal FileIndex As String) As String
        Get
            ' Default property, so indexing the object with a section name yields that section's
            ' _oub.sec path inside the beam's _截面 folder.
            Return ItemPath & "共用\梁\" & BeamIndex & "_截面\" & FileIndex & "_oub.sec"
        End Get
    End Property
    ''' <summary>
    ''' 保存斜腹板梁个段面信息定义的文件名称
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable ReadOnly Property DataFileName() As String
        Get
            ' One site file per beam; Input reads it and Write overwrites it with the same field
            ' order.
            Return ItemPath & "共用\梁\" & BeamIndex & "_ous.sit"
        End Get
    End Property
    ''' <summary>
    ''' Fills Datas so that it is ordered by X0 and spans 0 to Size.SumL, which every interpolating
    ''' query below relies on.
    ''' </summary>
    Public Overridable Sub GetDatas()
        Input()
        If OutSectionFile = False Then
            '假设宽度是线性的，将两边和中间的翼缘宽度设为Size的起始横和尾 
            '梁的端部有一个墩身部分，这部分是假设的，因为有言的梁是没有端墩身部分的
            '中间也需要一个过渡段，这个值也是一个假设的值和墩的纵坐标一致
            AutoData()
        Else
            ' One section per expanded position, so the size follows Site.Xi, not Site.Count,
            ' which counts file rows before their offset strings are split.
            ReDim Datas(UBound(Site.Xi))
            ' Rows that give no section names fall back to the two generated end sections, and the
            ' flag is cleared to show the data is generated.
            If Site.FileIndex Is Nothing OrElse Site.FileIndex.Length = 0 Then
                AutoData()
                OutSectionFile = False
            Else
                For i As Integer = 0 To UBound(Datas)
                    ' Each section reads its own shape from its named file, then its position and
                    ' angle (already in radians) are overwritten from the site rows.
                    Datas(i) = New OutSectionData(ItemPath, BeamIndex, Site.FileIndex(i))
                    Datas(i).Input()
                    Datas(i).X0 = Site.Xi(i)
                    Datas(i).Angle = Site.Angle(i)
                    ' Positions outside the beam are clamped into [0, SumL], which can leave
                    ' several sections sharing an X0.
                    If Datas(i).X0 < 0 Then Datas(i).X0 = 0
                    If Datas(i).X0 > Size.SumL Then Datas(i).X0 = Size.SumL
                Next
            End If
        End If
        ' Pins the ends in both branches so interpolation always covers the whole beam: with
        ' Site.Xi {0.05, 20, 39.95} and SumL 40 the sections sit at 0, 20 and 40.
        Datas(0).X0 = 0
        Datas(UBound(Datas)).X0 = Size.SumL
    End Sub
    ''' <summary>
    ''' 自动生成的设置，每一个墩的位置用一个截面来控制，中间用过渡段，同时墩身也用一个和墩尺寸一样的段过渡
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AutoData()
        ' Two end sections only. The top width is split evenly, e.g. TopWideth 12 gives LeftL
        ' = RightL = 6. Angles and centre heights stay zero.
        Site.Count = 2
        ReDim Site.Angle(1)
        ReDim Site.CenterZ(1)
        ReDim Site.FileIndex(1)
        ReDim Site.Xi(1)
        Site.Xi(0) = 0
        Site.Xi(1) = Size.SumL
        ReDim Datas(1)
        ' Sections come from the parameterless constructor, so every field not set here keeps its
        ' default, and Site.FileIndex keeps two Nothing entries.
        Datas(0) = New OutSectionData
        Datas(0).X0 = 0
        Datas(0).ToCenter = 0
        Datas(0).LeftL = Size.TopWideth / 2
        Datas(0).RightL = Size.TopWideth / 2
        Datas(1) = New OutSectionData
        Datas(1).X0 = Size.SumL
        Datas(1).ToCenter = 0
        Datas(1).LeftL = Size.TopWideth / 2
        Datas(1).RightL = Size.TopWideth / 2
    End Sub

    ''' <summary>
    ''' Builds a new section at Xk by blending, field by field, the two stored sections around it
    ''' with factor K; beyond the ends the end pair is extended linearly. Needs at least two
    ''' sections in Datas. Returns Nothing when Datas is empty.
    ''' </summary>
    Public Function GetMidOutSecData(ByVal Xk As Double) As OutSectionData
        If Datas Is Nothing OrElse Datas.Length = 0 Then Return Nothing
        Dim Ang1, Ang2 As Double
        Dim I1 As Integer
        Dim K, z1, z2 As Double
        Dim A0 As OutSectionData = Nothing
        Dim A1 As OutSectionData = Nothing
        ' A 0.002 tolerance makes a position at or just past the first section use the first pair,
        ' and one at or just short of the last use the last pair.
        If Xk - 0.002 <= Datas(0).X0 Then
            A0 = Datas(0)
            A1 = Datas(1)
        ElseIf Xk + 0.002 > Datas(UBound(Datas)).X0 Then
            A0 = Datas(UBound(Datas) - 1)
            A1 = Datas(UBound(Datas))
        Else
            For i As Integer = 0 To UBound(Datas) - 1
                ' Half-open test: a position exactly on a section's X0 uses the segment that
                ' starts there.
                If Xk >= Datas(i).X0 And Xk < Datas(i + 1).X0 Then
                    A0 = Datas(i) ' 起始截面
                    A1 = Datas(i + 1) ' 目标截面
                    Exit For
                End If
            Next
        End If
        Dim A As New OutSectionData
        Dim L As Double = A1.X0 - A0.X0  '两个截面间的距离
        ' K is the fraction of the way from A0 to A1: with A0.X0 = 10, A1.X0 = 30 and Xk = 15, K =
        ' 0.25, so LeftL values 6 and 8 blend to 6.5. The tiny addend keeps two sections at the
        ' same X0 from dividing by zero.
        K = (Xk - A0.X0) / (L + 0.0000000001)  '求出的比例
        Ang1 = A0.Angle '角度
        z1 = A0.ToCenter '中心轴的高度
        Ang2 = A1.Angle '角度
        z2 = A1.ToCenter '中心轴的高度
        '得到两个截面的中最多的顶板点数
        I1 = Math.Max(A0.TopPtNum, A1.TopPtNum)
        ' Pads both neighbours' top-point arrays to the larger count so the loop below can index
        ' both; added entries are zero, so a point present in only one section blends toward zero.
        With A0
            ReDim Preserve .Topi(I1 - 1)
            ReDim Preserve .TopXi(I1 - 1)
            ReDim Preserve .TopYi(I1 - 1)
        End With
        With A1
            ReDim Preserve .Topi(I1 - 1)
            ReDim Preserve .TopXi(I1 - 1)
            ReDim Preserve .TopYi(I1 - 1)
        End With
        With A
            .X0 = Xk
            ' Centre height and angle use the same linear blend as every dimension below.
            .ToCenter = z1 + (K) * (z2 - z1)
            .Angle = Ang1 + (K) * (Ang2 - Ang1)
            ReDim .Topi(I1 - 1)
            ReDim .TopXi(I1 - 1)
            ReDim .TopYi(I1 - 1)
            .LeftWidth = A0.LeftWidth + (K) * (A1.LeftWidth - A0.LeftWidth)
            .LeftArmLength = A0.LeftArmLength + (K) * (A1.LeftArmLength - A0.LeftArmLength)
            '底板高度
            .LeftL = A0.LeftL + (K) * (A1.LeftL - A0.LeftL)
            .LeftD1 = A0.LeftD1 + (K) * (A1.LeftD1 - A0.LeftD1)
            .LeftD2 = A0.LeftD2 + (K) * (A1.LeftD2 - A0.LeftD2)
            .LeftD0 = A0.LeftD0 + (K) * (A1.LeftD0 - A0.LeftD0)
            .LeftH1 = A0.LeftH1 + (K) * (A1.LeftH1 - A0.LeftH1)
            .LeftH2 = A0.LeftH2 + (K) * (A1.LeftH2 - A0.LeftH2)
            .LeftH3 = A0.LeftH3 + (K) * (A1.LeftH3 - A0.LeftH3)
            .LeftDx1 = A0.LeftDx1 + (K) * (A1.LeftDx1 - A0.LeftDx1)
            .LeftDx2 = A0.LeftDx2 + (K) * (A1.LeftDx2 - A0.LeftDx2)
            .LeftDy1 = A0.LeftDy1 + (K) * (A1.LeftDy1 - A0.LeftDy1)
            .LeftDy2 = A0.LeftDy2 + (K) * (A1.LeftDy2 - A0.LeftDy2)
            .Lefti1 = A0.Lefti1 + (K) * (A1.Lefti1 - A0.Lefti1)
            .Lefti2 = A0.Lefti2 + (K) * (A1.Lefti2 - A0.Lefti2)
            .lHoofH = A0.lHoofH + (K) * (A1.lHoofH - A0.lHoofH)
            .lHoofDx = A0.lHoofDx + (K) * (A1.lHoofDx - A0.lHoofDx)
            .lHoofDy = A0.lHoofDy + (K) * (A1.lHoofDy - A0.lHoofDy)
            .LeftSideDx = A0.LeftSideDx + (K) * (A1.LeftSideDx - A0.LeftSideDx)
            .LeftSideDy = A0.LeftSideDy + (K) * (A1.LeftSideDy - A0.LeftSideDy)

            .RightWidth = A0.RightWidth + (K) * (A1.RightWidth - A0.RightWidth)
            .RightArmLength = A0.RightArmLength + (K) * (A1.RightArmLength - A0.RightArmLength)
            '底板高度
            .RightL = A0.RightL + (K) * (A1.RightL - A0.RightL)
            .RightD1 = A0.RightD1 + (K) * (A1.RightD1 - A0.RightD1)
            .RightD2 = A0.RightD2 + (K) * (A1.RightD2 - A0.RightD2)
            .RightD0 = A0.RightD0 + (K) * (A1.RightD0 - A0.RightD0)
            .RightH1 = A0.RightH1 + (K) * (A1.RightH1 - A0.RightH1)
            .RightH2 = A0.RightH2 + (K) * (A1.RightH2 - A0.RightH2)
            .RightH3 = A0.RightH3 + (K) * (A1.RightH3 - A0.RightH3)
            .RightDx1 = A0.RightDx1 + (K) * (A1.RightDx1 - A0.RightDx1)
            .RightDx2 = A0.RightDx2 + (K) * (A1.RightDx2 - A0.RightDx2)
            .RightDy1 = A0.RightDy1 + (K) * (A1.RightDy1 - A0.RightDy1)
            .RightDy2 = A0.RightDy2 + (K) * (A1.RightDy2 - A0.RightDy2)
            .Righti1 = A0.Righti1 + (K) * (A1.Righti1 - A0.Righti1)
            .Righti2 = A0.Righti2 + (K) * (A1.Righti2 - A0.Righti2)
            .rHoofH = A0.rHoofH + (K) * (A1.rHoofH - A0.rHoofH)
            .rHoofDx = A0.rHoofDx + (K) * (A1.rHoofDx - A0.rHoofDx)
            .rHoofDy = A0.rHoofDy + (K) * (A1.rHoofDy - A0.rHoofDy)
            .RightsideDx = A0.RightsideDx + (K) * (A1.RightsideDx - A0.RightsideDx)
            .RightsideDy = A0.RightsideDy + (K) * (A1.RightsideDy - A0.RightsideDy)

            ' Hole and side-transition data are taken from the start section A0 as they are, not
            ' blended.
            .LeftHalfHoleDiameter = A0.LeftHalfHoleDiameter
            .LeftHalfHoleToSideX = A0.LeftHalfHoleToSideX

            .RightHalfHoleDiameter = A0.RightHalfHoleDiameter
            .RightHalfHoleToSideX = A0.RightHalfHoleToSideX


            .LeftSideTransition = A0.LeftSideTransition
            .RightSideTransition = A0.RightSideTransition

            ' The result carries the larger point count of the two neighbours.
            .TopPtNum = I1
            For i As Integer = 0 To I1 - 1
                .Topi(i) = A0.Topi(i) + (K) * (A1.Topi(i) - A0.Topi(i))
                .TopXi(i) = A0.TopXi(i) + (K) * (A1.TopXi(i) - A0.TopXi(i))
                .TopYi(i) = A0.TopYi(i) + (K) * (A1.TopYi(i) - A0.TopYi(i))
            Next
        End With
        Return A
    End Function

    ''' <summary>
    ''' Returns the index i of the segment Datas(i) to Datas(i + 1) that holds Xk, so callers may
    ''' read Datas(i + 1); below the start it gives 0 and at or past the end the last segment.
    ''' </summary>
    Public Function GetMidOutSecDataIndex(ByVal Xk As Double) As Integer
        If Xk < Datas(0).X0 Then
            Return 0
        ElseIf Xk >= Datas(UBound(Datas)).X0 Then
            Return UBound(Datas) - 1
        Else
            For i As Integer = 0 To UBound(Datas) - 1
                ' Closed at both ends, unlike GetMidOutSecData, so a position on an inner X0 gets
                ' the earlier segment.
                If Xk >= Datas(i).X0 And Xk <= Datas(i + 1).X0 Then
                    Return i
                End If
            Next
        End If
        ' Reached only when no segment matches, for example when X0 values are out of order.
        Return 0
    End Function
    ''' <summary>
    ''' Half-width is LeftL of the two sections around Xk, evaluated at Xk by
    ''' Maths.Geometry.MidValue from their positions and values.
    ''' </summary>
    Public Function GetLeftWidth(ByVal Xk As Double) As Double
        Dim A As Integer = GetMidOutSecDataIndex(Xk)
        Return Maths.Geometry.MidValue(Datas(A).X0, Datas(A).LeftL, Datas(A + 1).X0, Datas(A + 1).LeftL, Xk)
    End Function
    Public Function GetRightWidth(ByVal Xk As Double) As Double
        Dim A As Integer = GetMidOutSecDataIndex(Xk)
        Return Maths.Geometry.MidValue(Datas(A).X0, Datas(A).RightL, Datas(A + 1).X0, Datas(A + 1).RightL, Xk)
    End Function
    Public Function GetLeftArmLength(ByVal Xk As Double) As Double
        Dim A As Integer = GetMidOutSecDataIndex(Xk)
        ' Arm length here reads LeftD1, not the LeftArmLength field that GetMidOutSecData blends.
        Return Maths.Geometry.MidValue(Datas(A).X0, Datas(A).LeftD1, Datas(A + 1).X0, Datas(A + 1).LeftD1, Xk)
    End Function
    Public Function GetRightArmLength(ByVal Xk As Double) As Double
        Dim A As Integer = GetMidOutSecDataIndex(Xk)
        Return Maths.Geometry.MidValue(Datas(A).X0, Datas(A).RightD1, Datas(A + 1).X0, Datas(A + 1).RightD1, Xk)
    End Function
    '获得左侧的最大宽度
    Public Function GetMaxLeftWidth() As Double
        Dim I As Integer
        ' Starts from 0, so the result is never negative: if every LeftL is negative, 0 is
        ' returned.
        Dim V As Double = 0
        For I = 0 To UBound(Datas)
            If V < Datas(I).LeftL Then V = Datas(I).LeftL
        Next
        Return V
    End Function
    '获得右侧的最大宽度
    Public Function GetMaxRightWidth() As Double
        Dim I As Integer
        Dim V As Double = 0
        For I = 0 To UBound(Datas)
            If V < Datas(I).RightL Then V = Datas(I).RightL
        Next
        Return V
    End Function
    '获得翼缘板悬臂最大长度
    Public Function GetMaxLeftArmLength() As Double
        Dim I As Integer
        Dim V As Double = 0
        For I = 0 To UBound(Datas)
            If V < Datas(I).LeftD1 Then V = Datas(I).LeftD1
        Next
        Return V
    End Function
    '获得翼缘板悬臂最大长度
    Public Function GetMaxRightArmLength() As Double
        Dim I As Integer
        Dim V As Double = 0
        For I = 0 To UBound(Datas)
            If V < Datas(I).RightD1 Then V = Datas(I).RightD1
        Next
        Return V
    End Function
    '获得翼缘板悬臂最小长度
    Public Function GetMinLeftArmLength() As Double
        Dim I As Integer
        ' Starts from 1000, so if every LeftD1 is above 1000 the result is 1000 rather than the
        ' true minimum.
        Dim V As Double = 1000
        For I = 0 To UBound(Datas)
            If V > Datas(I).LeftD1 Then V = Datas(I).LeftD1
        Next
        Return V
    End Function
    '获得翼缘板悬臂最小长度
    Public Function GetMinRightArmLength() As Double
        Dim I As Integer
        Dim V As Double = 1000
        For I = 0 To UBound(Datas)
            If V > Datas(I).RightD1 Then V = Datas(I).RightD1
        Next
        Return V
    End Function
    '获得翼缘板悬臂最大长度
    Public Function GetMaxLeftArmStartLength() As Double
        Dim I As Integer
        ' Same search as above but over LeftD2; the running value starts at 0.
        Dim V As Double = 0
        For I = 0 To UBound(Datas)
            If V < Datas(I).LeftD2 Then V = Datas(I).LeftD2
        Next
        Return V
    End Function
    '获得翼缘板悬臂最大长度
    Public Function GetMaxRightArmStartLength() As Double
        Dim I As Integer
        Dim V As Double = 0
        For I = 0 To UBound(Datas)
            If V < Datas(I).RightD2 Then V = Datas(I).RightD2
        Next
        Return V
    End Function
    '获得翼缘板悬臂最小长度
    Public Function GetMinLeftArmStartLength() As Double
        Dim I As Integer
        ' Same as the minimum above but over LeftD2, again capped at 1000.
        Dim V As Double = 1000
        For I = 0 To UBound(Datas)
            If V > Datas(I).LeftD2 Then V = Datas(I).LeftD2
        Next
        Return V
    End Function
    '获得翼缘板悬臂最小长度
    Public Function GetMinRightArmStartLength() As Double
        Dim I As Integer
        Dim V As Double = 1000
        For I = 0 To UBound(Datas)
            If V > Datas(I).RightD2 Then V = Datas(I).RightD2
        Next
        Return V
    End Function
    ''' <summary>
    ''' True when every section is symmetric, judged by the summed absolute left-right differences
    ''' of the L, D1, D2 and D0 pairs.
    ''' </summary>
    Public Function IfTwoArmsBeSame() As Boolean
        Dim B As Boolean = True
        Dim I As Integer
        For I = 0 To UBound(Datas)
            '0.001 为容差
            If Math.Abs(Datas(I).LeftL - Datas(I).RightL) + Math.Abs(Datas(I).LeftD1 - Datas(I).RightD1) + Math.Abs(Datas(I).LeftD2 - Datas(I).RightD2) + Math.Abs(Datas(I).LeftD0 - Datas(I).RightD0) > 0.001 Then
                ' For example LeftL 6 with RightL 6.0008 plus a D1 difference of 0.0005 sums to
                ' 0.0013, which exceeds the limit and stops the scan.
                B = False
                Exit For
            End If
        Next
        Return B
    End Function
    ''' <summary>
    ''' Blends the centre height from Site.Xi and Site.CenterZ rather than Datas; outside the range
    ''' the end segments are extended, which needs at least two positions.
    ''' </summary>
    Public Function GetSectionCenterToLine(ByVal XK As Double) As Double
        Dim I As Integer
        Dim V As Double
        ' Returns 0 when Input has never run.
        If Site.Xi Is Nothing Then Return 0
        Dim Cn As Integer = UBound(Site.Xi)
        If XK <= Site.Xi(0) Then
            V = Maths.Geometry.MidValue(Site.Xi(0), Site.CenterZ(0), Site.Xi(1), Site.CenterZ(1), XK)
        ElseIf XK >= Site.Xi(Cn) Then
            V = Maths.Geometry.MidValue(Site.Xi(Cn - 1), Site.CenterZ(Cn - 1), Site.Xi(Cn), Site.CenterZ(Cn), XK)
        Else
            For I = 1 To Cn
                ' Open on the left, closed on the right, so a position on an inner Site.Xi uses
                ' the segment ending there.
                If XK > Site.Xi(I - 1) And XK <= Site.Xi(I) Then
                    V = Maths.Geometry.MidValue(Site.Xi(I - 1), Site.CenterZ(I - 1), Site.Xi(I), Site.CenterZ(I), XK)
                    Exit For
                End If
            Next
        End If
        Return V
    End Function
    Public Function GetMidSectionAngle(ByVal Xk As Double) As Double
        Dim A As Double
        Dim I As Integer
        ' Clamps with 0 and SumL, which equal the end X0 values because GetDatas pins them.
        If Xk <= 0 Then
            A = Datas(0).Angle
        ElseIf Xk >= Size.SumL Then
            A = Datas(UBound(Datas)).Angle
        Else
            For I = 1 To UBound(Datas)
                ' The loop does not stop at a match, so where segments share an end the last
                ' matching segment decides; on an inner X0 both give that section's angle.
                If Xk >= Datas(I - 1).X0 And Xk <= Datas(I).X0 Then
                    A = Datas(I - 1).Angle + (Xk - Datas(I - 1).X0) * (Datas(I).Angle - Datas(I - 1).Angle) / (Datas(I).X0 - Datas(I - 1).X0 + 0.0000000001)
                End If
            Next
        End If
        Return A
    End Function

    ''' <summary>
    ''' Returns two slopes for the clamped position: index 0 blended from Lefti1 and index 1 from
    ''' Righti1.
    ''' </summary>
    Public Function GetOutWebSlope(ByVal XK As Double) As Double()
        If XK < 0 Then XK = 0
        If XK > Size.SumL Then XK = Size.SumL

        Dim I As Integer
        Dim V(1) As Double
        Dim X1, X2 As Double
        For I = 0 To UBound(Datas) - 1
            X1 = Datas(I).X0
            X2 = Datas(I + 1).X0
            If XK >= X1 And XK <= X2 Then
                ' If the two sections share an X0 then XK - X1 is zero, so the tiny denominator
                ' still gives the start value instead of dividing by zero.
                V(0) = Datas(I).Lefti1 + ((XK - X1) * (Datas(I + 1).Lefti1 - Datas(I).Lefti1) / (X2 - X1 + 0.00000000000000000001))
                V(1) = Datas(I).Righti1 + ((XK - X1) * (Datas(I + 1).Righti1 - Datas(I).Righti1) / (X2 - X1 + 0.00000000000000000001))

                Exit For
            End If
        Next
        ' Both entries stay 0 if no segment holds XK.
        Return V
    End Function
    ''' <summary>
    ''' Only the left bottom slope Lefti2 is blended; Righti2 is not read.
    ''' </summary>
    Public Function GetBottomSlope(ByVal XK As Double) As Double
        If XK < 0 Then XK = 0
        If XK > Size.SumL Then XK = Size.SumL

        Dim I As Integer
        Dim V As Double
        Dim X1, X2 As Double
        For I = 0 To UBound(Datas) - 1
            X1 = Datas(I).X0
            X2 = Datas(I + 1).X0
            If XK >= X1 And XK <= X2 Then
                V = Datas(I).Lefti2 + ((XK - X1) * (Datas(I + 1).Lefti2 - Datas(I).Lefti2) / (X2 - X1 + 0.00000000000000000001))
                Exit For
            End If
        Next

        Return V
    End Function


#Region "文件输入输出"
    '输入
    Public Sub Input()
        ' Fixed file number 14, so this must not overlap another open file using that number.
        Const m_FileNo As Integer = 14
        If System.IO.File.Exists(DataFileName) Then
            OutSectionFile = True
            FileOpen(m_FileNo, DataFileName, OpenMode.Binary)
            ' Binary reads start at byte 1, and the fields are read in the same order Write puts
            ' them.
            Seek(m_FileNo, 1)

            ' Every value is read as an object, so each field's stored type must match what Write
            ' stored.
            FileGetObject(m_FileNo, Site.Count)
            If Site.Count > 0 Then
                ReDim PierID(Site.Count - 1)
                ReDim Me.Xk(Site.Count - 1)
                ReDim Me.Zk(Site.Count - 1)
                ReDim Ak(Site.Count - 1)
                ReDim SecID(Site.Count - 1)
                For i As Integer = 0 To Site.Count - 1
                    FileGetObject(m_FileNo, PierID(i))
                    FileGetObject(m_FileNo, Me.Xk(i))
                    FileGetObject(m_FileNo, Me.Zk(i))
                    FileGetObject(m_FileNo, Me.Ak(i))
                    FileGetObject(m_FileNo, Me.SecID(i))
                Next
            End If

            FileClose(m_FileNo)

        End If
        ' Without a file Site.Count keeps its earlier value, which is 0 for a new object.
        If Site.Count = 0 Then
            OutSectionFile = False
        End If
        ' Runs even without a file, so Site is always rebuilt, as empty arrays if no rows exist.
        GetSiteData()
    End Sub

    Private Sub GetSiteData()
        ' Fixed buffers of 1001 entries hold the expanded positions before they are trimmed to the
        ' used count.
        Dim XX() As Double = New Double(1000) {}
        Dim ZZ() As Double = New Double(1000) {}
        Dim AA() As Double = New Double(1000) {}
        Dim FFile() As String = New String(1000) {}
        Dim n As Integer
        If PierID IsNot Nothing AndAlso Xk IsNot Nothing Then
            For I As Integer = 0 To UBound(PierID)
                ' One row's offset string can yield several offsets, each becoming its own
                ' position that shares the row's height, angle and section name.
                Dim XP() As Double = Maths.Array.ApartDouble(Xk(I))
                For j As Integer = 0 To UBound(XP)
                    ' Offsets are measured from the pier centre; the first pier is shifted right
                    ' by LeftGap and the last (index SpanNum) left by it, so with PierCenterX 0,
                    ' LeftGap 0.05 and offsets 0 and 2, the positions are 0.05 and 2.05.
                    If PierID(I) = 0 Then
                        XX(n) = XP(j) + Size.PierCenterX(PierID(I)) + Size.LeftGap
                    ElseIf PierID(I) = Size.SpanNum Then
                        XX(n) = XP(j) + Size.PierCenterX(PierID(I)) - Size.LeftGap
                    ElseIf PierID(I) > 0 And PierID(I) < Size.SpanNum Then
                        XX(n) = XP(j) + Size.PierCenterX(PierID(I))
                    End If
                    ZZ(n) = Zk(I)
                    AA(n) = Ak(I)
                    FFile(n) = SecID(I)
                    n += 1
                Next
            Next
        End If
        ' Trims to the n used entries; with n = 0 the arrays become empty, and the sort below does
        ' not run.
        ReDim Preserve XX(n - 1)
        ReDim Preserve ZZ(n - 1)
        ReDim Preserve AA(n - 1)
        ReDim Preserve FFile(n - 1)

        '将所有数据按照X的坐标排序
        Dim tt As Double
        Dim tFF As String
        ' Exchange sort by position that swaps all four arrays together, so each position keeps
        ' its own height, angle and section name.
        For I As Integer = 0 To UBound(XX) - 1
            For J As Integer = I + 1 To UBound(XX)
                If XX(J) < XX(I) Then
                    tt = XX(J)
                    XX(J) = XX(I)
                    XX(I) = tt
                    tt = ZZ(J)
                    ZZ(J) = ZZ(I)
                    ZZ(I) = tt
                    tt = AA(J)
                    AA(J) = AA(I)
                    AA(I) = tt
                    tFF = FFile(J)
                    FFile(J) = FFile(I)
                    FFile(I) = tFF
                End If
            Next
        Next
        ' Copies the sorted arrays into Site.
        Site.Xi = XX.Clone
        Site.CenterZ = ZZ.Clone
        Site.InputedAngle = AA.Clone
        Site.FileIndex = FFile.Clone
        ReDim Site.Angle(UBound(Site.InputedAngle))
        For I As Integer = 0 To UBound(Site.InputedAngle)
            ' Converts the input angles from degrees to radians, for example 30 becomes about
            ' 0.5236.
            Site.Angle(I) = (Site.InputedAngle(I) * 3.141592654 / 180)
        Next
    End Sub
    Public Sub Write()
        ' Fixed file number 13; the file is opened in binary mode and writing starts at byte 1.
        Const m_FileNo As Integer = 13
        FileOpen(m_FileNo, DataFileName, OpenMode.Binary)
        Seek(m_FileNo, 1)
        '写入使用的单元个数
        FilePutObject(m_FileNo, Site.Count)
        If Site.Count > 0 Then
            For I As Integer = 0 To Site.Count - 1
                ' Per row: pier index, offset string, centre height, angle in degrees, section
                ' name, in the order Input reads them; each array must hold at least Site.Count
                ' entries.
                FilePutObject(m_FileNo, PierID(I))
                FilePutObject(m_FileNo, Me.Xk(I))
                FilePutObject(m_FileNo, Me.Zk(I))
                FilePutObject(m_FileNo, Me.Ak(I))
                FilePutObject(m_FileNo, Me.SecID(I))
            Next
        End If
        FileClose(m_FileNo)
    End Sub
#End Region
End Class
