' Works out section properties and the creep and shrinkage factors derived from them. SecProperty
' holds four DataSec variants chosen by SectionType. Its shared methods build a DataSec from
' trapezoid pieces, combine several DataSec values with signed areas for holes, average two
' sections, or seed a ShrinkCreep. DataSec is a value type carrying area, centroid, moments and
' trapezoids. ShrinkCreep holds strengths, humidity and the area and perimeter of a section. Its
' GetFai and GetKcs turn a pair of ages into a creep coefficient or a shrinkage strain through
' chained private properties.
Imports Entity
Imports Geometry
Imports Material
Public Class SecProperty
    Public SecBar As SecBar 'Reinforces
    Public SecM As DataSec '毛截面
    Public SecH As DataSec '换算截面
    Public SecN As DataSec '纯钢筋截面
    Public SecJ As DataSec '净截面
    ''' <summary>
    ''' Any SectionType other than 换算截面, 毛截面 and 净截面 falls through to SecN.
    ''' </summary>
    Public Function GetSection(ByVal Type As SectionType) As DataSec
        If Type = SectionType.换算截面 Then Return SecH
        If Type = SectionType.毛截面 Then Return SecM
        If Type = SectionType.净截面 Then Return SecJ
        Return SecN
    End Function
    ''' <summary>
    ''' Only humidity, strengths, area and perimeter are copied. t0 and ts stay 0, so ts must be set
    ''' before GetKcs if shrinkage starts later.
    ''' </summary>
    Public Shared Function GetShrinkCreep(ByVal Sec As DataSec, ByVal RH As Double, ByVal Mat As Concrete) As ShrinkCreep
        Dim S_C As ShrinkCreep
        S_C = New ShrinkCreep
        S_C.RH = RH
        S_C.Fcuk = Mat.fcuk
        S_C.Fck = Mat.fk
        S_C.SecA = Sec.A
        S_C.PerimeterU = Sec.PerimeterU
        Return S_C
    End Function

    ''' <summary>
    ''' Only height, perimeter, area, IZ and Y0 are averaged. X0, Iy, Jx and the other fields stay
    ''' at their defaults, and trapezoids are averaged only when requested.
    ''' </summary>
    Public Shared Function GetMidSection(ByVal SecI As DataSec, ByVal SecJ As DataSec, ByVal GetTrapezoids As Boolean) As DataSec
        Dim Sec As DataSec
        Sec = New DataSec
        Sec.Height = (SecI.Height + SecJ.Height) / 2
        Sec.PerimeterU = (SecI.PerimeterU + SecJ.PerimeterU) / 2
        Sec.A = (SecI.A + SecJ.A) / 2
        Sec.IZ = (SecI.IZ + SecJ.IZ) / 2
        Sec.Y0 = (SecI.Y0 + SecJ.Y0) / 2
        If GetTrapezoids = True Then
            Sec.Trapezoids = Trapezoid.GetMidTrapezoid(SecI.Trapezoids, SecJ.Trapezoids)
        End If
        Return Sec
    End Function
    ''' <summary>
    ''' 采用计算截面梯形形的中轴处理方法，计算梯形截面惯量
    ''' </summary>
    Public Shared Function GetSecProperty(ByVal Tzs() As Trapezoid) As DataSec
        ' Pieces are combined by the parallel-axis rule: area-weighted centroids give X0 and Y0,
        ' then each piece adds its own moment plus its area times its squared offset. Pieces of
        ' area 2 at y = 1 and area 1 at y = 4 give Y0 = 6 / 3 = 2 and add 2·1² + 1·2² = 6 to IZ.
        ' The total area must be nonzero for the centroid division.
        Dim S As Double
        Dim ComS(UBound(Tzs)) As Double
        Dim I As Integer
        Dim DisY() As Double
        Dim Z As Double : Dim ZX(UBound(Tzs)) As Double
        Dim DisX() As Double
        Dim Y As Double : Dim YI(UBound(Tzs)) As Double
        Dim Jx As Double : Dim JxI(UBound(Tzs)) As Double
        Dim X0 As Double
        Dim Y0 As Double
        ReDim DisY(UBound(Tzs))
        ReDim DisX(UBound(Tzs))
        '计算面积部分
        For I = 0 To UBound(Tzs)
            ComS(I) = Tzs(I).Area
            ZX(I) = Tzs(I).Iz
            YI(I) = Tzs(I).Iy
            JxI(I) = Tzs(I).Jx
            S = S + ComS(I)
            Y0 = Y0 + ComS(I) * Tzs(I).CentroidY0
            X0 = X0 + ComS(I) * Tzs(I).CentroidX0
        Next
        '=================================================
        X0 = X0 / S
        Y0 = Y0 / S
        '======================
        For I = 0 To UBound(Tzs)
            DisY(I) = Y0 - Tzs(I).CentroidY0
            DisX(I) = X0 - Tzs(I).CentroidX0
            Z = Z + ZX(I) + ComS(I) * DisY(I) ^ 2
            Y = Y + YI(I) + ComS(I) * DisX(I) ^ 2
            ' Jx combines as a product term, area times dx times dy, so a piece offset on both
            ' axes can add a negative amount.
            Jx = Jx + JxI(I) + ComS(I) * DisX(I) * DisY(I)

        Next
        ' Cloning gives the result its own array of trapezoids, separate from the caller's array.
        Return New DataSec() With {.X0 = X0, .Y0 = Y0, .A = S, .Jx = Jx, .Iy = Y, .IZ = Z, .Trapezoids = CType(Tzs.Clone, Trapezoid())}

    End Function
    ''' <summary>
    ''' 将多个IZ,Iy,以及截面的惯量叠加
    ''' </summary>
    Public Shared Function CombineSecProperty(ByVal Secs() As DataSec) As DataSec
        Dim FA As Double
        Dim I0 As Integer
        Dim DisY As Double : Dim DisX As Double
        Dim S_SignA As Double
        Dim FIZ As Double
        Dim FIY As Double

        Dim J0 As Integer
        Dim YawM As Double
        Dim XawM As Double
        Dim PosCount As Integer
        Dim FSign As Integer
        Dim NegCount As Integer
        Dim TzPos(3000) As Trapezoid
        Dim TzNegative(3000) As Trapezoid

        ' A Sign of 0 is read as 1, and any other value multiplies the absolute area, so -1 turns
        ' a part into a hole that removes area and first moment.
        For I0 = 0 To UBound(Secs)
            '腹板的方向
            FSign = Secs(I0).Sign
            If FSign = 0 Then
                FSign = 1
            End If
            S_SignA = Math.Abs(Secs(I0).A) * FSign
            FA = FA + S_SignA '总的面积
            YawM = YawM + S_SignA * Secs(I0).Y0
            XawM = XawM + S_SignA * Secs(I0).X0
            '获取梯形部分
            If Not Secs(I0).Trapezoids Is Nothing Then
                For J0 = 0 To UBound(Secs(I0).Trapezoids)
                    If FSign = 1 Then
                        TzPos(PosCount) = Secs(I0).Trapezoids(J0)
                        TzPos(PosCount).Negative = False
                        PosCount += 1

                    Else
                        TzNegative(NegCount) = Secs(I0).Trapezoids(J0)
                        TzNegative(NegCount).Negative = True
                        NegCount += 1
                    End If

                Next
            End If
        Next
        ' An empty list becomes Nothing, not a zero-length array, before both lists go to
        ' CombineI_Trapezoid.
        If PosCount > 0 Then
            ReDim Preserve TzPos(PosCount - 1)
        Else
            TzPos = Nothing
        End If
        If NegCount > 0 Then
            ReDim Preserve TzNegative(NegCount - 1)
        Else
            TzNegative = Nothing
        End If
        '下面开始计算惯矩
        Dim Y As Double
        Dim X As Double
        ' The centroid uses signed areas. An outer part with A = 10 at Y0 = 0 and a hole with A =
        ' 2 at Y0 = 1 give FA = 8 and Y = -2 / 8 = -0.25.
        Y = YawM / FA
        X = XawM / FA
        '假设所有的部件都是对称，所有只需要按照顺序计算IZ,IY
        For I0 = 0 To UBound(Secs)
            FSign = Secs(I0).Sign
            If FSign = 0 Then
                FSign = 1
            End If
            S_SignA = Math.Abs(Secs(I0).A) * FSign
            DisY = Y - Secs(I0).Y0
            DisX = X - Secs(I0).X0
            ' Both terms are made positive and then given the part's sign, so a hole subtracts its
            ' own moment and its offset term about the combined centroid.
            FIZ = FIZ + Math.Abs(Secs(I0).IZ) * FSign + Math.Abs(S_SignA * DisY ^ 2) * FSign
            FIY = FIY + Math.Abs(Secs(I0).Iy) * FSign + Math.Abs(S_SignA * DisX ^ 2) * FSign
        Next

        ' Area and moments are returned as absolute values; Jx is not combined here and stays 0.
        Return New DataSec() With {.X0 = X, .Y0 = Y, .A = Math.Abs(FA), .IZ = Math.Abs(FIZ), .Iy = Math.Abs(FIY), .Trapezoids = Trapezoid.CombineI_Trapezoid(TzPos, TzNegative)}
    End Function
End Class
Public Structure DataSec
    Public Height As Double
    Public PerimeterU As Double
    Public Appendage As Boolean
    Public Trapezoids() As Trapezoid
    Public TopY As Double
    Public LowY As Double
    ''' <summary>
    ''' In CombineSecProperty, 0 and 1 add the part, -1 subtracts it as a hole, and other values
    ''' scale it.
    ''' </summary>
    Public Sign As Int16
    Public A As Double
    Public Jx As Double
    Public IZ As Double
    Public Iy As Double
    Public X0 As Double
    Public Y0 As Double
    Public Ay() As Double
    Public Yy() As Double
    Public WebWidth() As Double
    Public WebYi() As Double
    Public NodeID As Integer
    ''' <summary>
    ''' Seeds a ShrinkCreep the same way as SecProperty.GetShrinkCreep, from this section's own area
    ''' and perimeter.
    ''' </summary>
    Public Function GetShrinkCreep(ByVal RH As Double, ByVal Mat As Concrete) As ShrinkCreep
        Dim S_C As ShrinkCreep
        S_C = New ShrinkCreep
        S_C.RH = RH
        S_C.Fcuk = Mat.fcuk
        S_C.Fck = Mat.fk
        S_C.SecA = A
        S_C.PerimeterU = PerimeterU
        Return S_C
    End Function
End Structure
''' <summary>
''' 计算收缩徐变的对象
''' </summary>
Public Class ShrinkCreep
    ''' <summary>
    ''' The ages t0 and ts are whole numbers, and ts is the shrinkage start age used by GetKcs.
    ''' </summary>
    Private mFcuk As Double
    Private mFck As Double
    Private mRH As Double
    Private mSecA As Double
    Private mPerimeterU As Double
    Private mT0 As Integer
    Private mTs As Integer
    Public Property Fcuk() As Double
        Get
            Return mFcuk
        End Get
        Set(ByVal value As Double)
            mFcuk = value
        End Set
    End Property
    Public Property Fck() As Double
        Get
            Return mFck
        End Get
        Set(ByVal value As Double)
            mFck = value
        End Set
    End Property
    ''' <summary>
    ''' The stored humidity only picks a band: a value below 70 reads as 55 and anything else as 80,
    ''' so every formula sees one of those two values.
    ''' </summary>
    Public Property RH() As Double
        Get
            Dim R As Double
            R = mRH
            If R < 70 Then
                R = 55
            Else
                R = 80
            End If
            Return R
        End Get
        Set(ByVal value As Double)
            mRH = value
        End Set
    End Property
    Public Property SecA() As Double
        Get
            Return mSecA
        End Get
        Set(ByVal value As Double)
            mSecA = value
        End Set
    End Property
    Public Property PerimeterU() As Double
        Get
            Return mPerimeterU
        End Get
        Set(ByVal value As Double)
            mPerimeterU = value
        End Set
    End Property
    Public Property t0() As Integer
        Get
            Return mT0
        End Get
        Set(ByVal value As Integer)
            mT0 = value
        End Set
    End Property
    Public Property ts() As Integer
        Get
            Return mTs
        End Get
        Set(ByVal value As Integer)
            mTs = value
        End Set
    End Property

    Private ReadOnly Property RH0() As Double
        Get
            Return 100.0#
        End Get
    End Property
    ''' <summary>
    ''' With Fcuk = 50 this gives 48, so Bfcm = 5.3 / sqrt(4.8) ≈ 2.42.
    ''' </summary>
    Private ReadOnly Property Fcm() As Double
        Get
            Return 0.8 * Fcuk + 8
        End Get
    End Property
    Private ReadOnly Property Fcm0() As Double
        Get
            Return 10.0#
        End Get
    End Property
    Private ReadOnly Property H0() As Double

        Get
            Return 100.0#
        End Get
    End Property
    ''' <summary>
    ''' Size is area over perimeter times 1000. A = 6 and U = 20 give 300, so H / H0 = 3.
    ''' </summary>
    Private ReadOnly Property H() As Double
        Get
            Return SecA / PerimeterU * 1000.0#
        End Get
    End Property
    Private ReadOnly Property T1() As Double
        Get
            Return 1
        End Get
    End Property
    ''' <summary>
    ''' With RH read as 80 and H / H0 = 3, this gives 1 + 0.2 / 0.46 / 1.442 ≈ 1.30. The 55 band
    ''' raises it.
    ''' </summary>
    Private ReadOnly Property FaiRH() As Double
        Get
            Return 1 + (1 - RH / RH0) / 0.46 / (H / H0) ^ (1.0# / 3.0#)
        End Get
    End Property
    Private ReadOnly Property Bfcm() As Double
        Get
            Return 5.3 / (Fcm / Fcm0) ^ 0.5
        End Get
    End Property
    ''' <summary>
    ''' Because T1 is 1, the ratio is just the loading age. At t0 = 7 the factor is 1 / (0.1 +
    ''' 1.476) ≈ 0.63.
    ''' </summary>
    Private ReadOnly Property Bt0(ByVal T0 As Double) As Double
        Get
            Return 1.0# / (0.1 + (T0 / T1) ^ 0.2)
        End Get
    End Property

    ''' <summary>
    ''' With RH at 80 and H / H0 = 3, 0.96^18 ≈ 0.48, so the result is 150 × 1.48 × 3 + 250 ≈ 916.
    ''' Thick sections reach the 1500 cap.
    ''' </summary>
    Private ReadOnly Property BH() As Double
        Get
            Dim R As Double

            R = 150.0# * (1.0# + (1.2 * RH / RH0) ^ 18.0#) * H / H0 + 250.0#
            If R > 1500.0# Then
                R = 1500.0#
            End If
            Return R
        End Get
    End Property

    ''' <summary>
    ''' The result is zero when t equals t0 and approaches 1 once t - t0 is far beyond BH.
    ''' </summary>
    Private ReadOnly Property Bct_t0(ByVal t As Double, ByVal t0 As Double) As Double
        Get
            Return ((t - t0) / T1 / (BH + (t - t0) / T1)) ^ 0.3
        End Get
    End Property

    ''' <summary>
    ''' Strengths above 32.4 scale the notional coefficient by sqrt(32.4 / Fck); Fck = 40 gives 0.9.
    ''' </summary>
    Private ReadOnly Property Fai0(ByVal t0 As Double) As Double
        Get
            Fai0 = FaiRH * Bfcm * Bt0(t0)
            If Fck > 32.4 Then
                Fai0 = Fai0 * (32.4 / Fck) ^ 0.5
            End If
        End Get
    End Property

    ''' <summary>
    ''' Ages are clamped so that ts ≤ t0 ≤ t. The strain is the growth of the shrinkage time curve
    ''' from t0 to t, scaled by 0.001 and K0, so it is zero once t has been raised to t0.
    ''' </summary>
    Public Function GetKcs(ByVal t As Double, ByVal t0 As Double) As Double

        Dim K0 As Double = GetKcs0()
        If t0 < ts Then
            t0 = ts
        End If
        If t < t0 Then
            t = t0
        End If
        Return 0.001 * K0 * (GetBs(t, ts) - GetBs(t0, ts))
    End Function

    ''' <summary>
    ''' 徐变系数
    ''' </summary>
    Public Function GetFai(ByVal t As Double, ByVal t0 As Double) As Double
        ' The loading age is held at 7 or more and t is raised to t0, so the coefficient is zero
        ' whenever t does not exceed t0.
        If t0 < 7 Then
            t0 = 7
        End If
        If t < t0 Then
            t = t0
        End If
        Return Fai0(t0) * Bct_t0(t, t0)

    End Function

    Private Function GetKcs0() As Double

        Dim K As Double
        ' RH is the banded value, so this compares the stored humidity with 70: 0.529 for the dry
        ' band, 0.31 otherwise.
        If RH < 70 Then
            K = 0.529
        Else
            K = 0.31
        End If
        ' As for creep, strengths above 32.4 scale the strain by sqrt(32.4/Fck).
        If Fck > 32.4 Then
            K = K * (32.4 / Fck) ^ 0.5
        End If
        Return K

    End Function

    ''' <summary>
    ''' The square-root time curve reaches 0.5 when t - ts equals a third of 350 × (H / H0)²; for H
    ''' / H0 = 3 that is 3150 / 3 = 1050.
    ''' </summary>
    Private Function GetBs(ByVal t As Double, ByVal ts As Double) As Double
        Return ((t - ts) / T1 / (350.0# * (H / H0) ^ 2 + (t - ts) / T1)) ^ 0.5
    End Function

End Class
