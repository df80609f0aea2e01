' Stand-in for the maker's Geometry library: outlines with rounded corners, regions, and the
' rectangle and trapezoid section groups, rewritten from what BeamSection calls. Files are written
' the way BeamSection writes its own: binary, FilePutObject / FileGetObject, a free file number.
Namespace Geometry

    Friend Module Outline
        Friend Function Copy(ByVal p() As Double) As Double()
            Return New Double() {p(0), p(1), 0}
        End Function

        ''' <summary>The polyline through the points, each corner with a radius above 0.001 replaced by
        ''' the arc of that radius tangent to its two edges; a closed one ends with its first point.</summary>
        Friend Function ToPLine(ByVal Pt() As Entity.Point, ByVal Radius() As Double, ByVal Closed As Boolean, ByVal MaxChord As Double, ByVal MaxAngle As Double) As Entity.PLine
            Dim n As Integer = If(Pt Is Nothing, 0, Pt.Length)
            Dim Out As New List(Of Double())
            For i As Integer = 0 To n - 1
                Dim HasNeighbours As Boolean = Closed OrElse (i > 0 And i < n - 1)
                If HasNeighbours AndAlso n > 2 AndAlso Radius(i) > 0.001 Then
                    Out.AddRange(Arc(Pt((i + n - 1) Mod n).Pt, Pt(i).Pt, Pt((i + 1) Mod n).Pt, Radius(i), MaxChord, MaxAngle))
                Else
                    Out.Add(Copy(Pt(i).Pt))
                End If
            Next
            If Closed AndAlso Out.Count > 0 Then Out.Add(Copy(Out(0)))
            Dim PL As New Entity.PLine
            PL.NewPoint(Out.Count)
            For i As Integer = 0 To Out.Count - 1
                PL.Pt(i).Pt = Out(i)
            Next
            Return PL
        End Function

        ''' <summary>The fillet at corner c between edges toward a and b, each chord within MaxChord and MaxAngle.</summary>
        Private Function Arc(ByVal a() As Double, ByVal c() As Double, ByVal b() As Double, ByVal r As Double, ByVal MaxChord As Double, ByVal MaxAngle As Double) As List(Of Double())
            Dim Pts As New List(Of Double())
            Dim la As Double = Maths.Geometry.Distance(c, a), lb As Double = Maths.Geometry.Distance(c, b)
            Dim Theta As Double = 0
            If la > 0 And lb > 0 Then Theta = Math.Acos(Math.Max(-1, Math.Min(1, ((a(0) - c(0)) * (b(0) - c(0)) + (a(1) - c(1)) * (b(1) - c(1))) / la / lb)))
            If Theta < 0.000001 Or Theta > Math.PI - 0.000001 Then
                Pts.Add(Copy(c))
                Return Pts
            End If
            Dim T As Double = r / Math.Tan(Theta / 2)
            Dim T1() As Double = Maths.Geometry.PointAtLine(T, c, a), T2() As Double = Maths.Geometry.PointAtLine(T, c, b)
            Dim O() As Double = Maths.Geometry.GetArcMidPt(a, c, b, r)
            Dim A1 As Double = Math.Atan2(T1(1) - O(1), T1(0) - O(0))
            Dim Sweep As Double = Math.Atan2(T2(1) - O(1), T2(0) - O(0)) - A1
            If Sweep > Math.PI Then Sweep -= 2 * Math.PI
            If Sweep < -Math.PI Then Sweep += 2 * Math.PI
            Dim StepAngle As Double = MaxAngle
            If MaxChord < 2 * r Then StepAngle = Math.Min(StepAngle, 2 * Math.Asin(MaxChord / (2 * r)))
            Dim Count As Integer = Math.Max(1, CInt(Math.Ceiling(Math.Abs(Sweep) / StepAngle - 0.000000001)))
            For k As Integer = 0 To Count
                Dim Ang As Double = A1 + Sweep * k / Count
                Pts.Add(New Double() {O(0) + r * Math.Cos(Ang), O(1) + r * Math.Sin(Ang), 0})
            Next
            Return Pts
        End Function
    End Module

    Public Class CornerPt
        Public Num As Integer
        Public Pt() As Entity.Point
        Public DX() As Double
        Public DY() As Double
        Public Closed As Boolean
        Public Hollow As Boolean
        Public FileIndex As String

        Public Sub NewPts(ByVal n As Integer)
            Pt = Entity.Point.Resize(Pt, n)
            ReDim Preserve DX(n - 1)
            ReDim Preserve DY(n - 1)
        End Sub

        ''' <summary>A copy without the points that lie within 0.001 of the point before them.</summary>
        Public Function ClearPt() As CornerPt
            Dim C As New CornerPt With {.Closed = Closed, .Hollow = Hollow, .FileIndex = FileIndex}
            C.NewPts(Num)
            Dim k As Integer = 0
            For i As Integer = 0 To Num - 1
                If k > 0 AndAlso Maths.Geometry.Distance(C.Pt(k - 1).Pt, Pt(i).Pt) < 0.001 Then
                    C.DX(k - 1) = Math.Max(C.DX(k - 1), DX(i))
                    C.DY(k - 1) = Math.Max(C.DY(k - 1), DY(i))
                Else
                    C.Pt(k).Pt = Outline.Copy(Pt(i).Pt)
                    C.DX(k) = DX(i) : C.DY(k) = DY(i)
                    k += 1
                End If
            Next
            If Closed AndAlso k > 1 AndAlso Maths.Geometry.Distance(C.Pt(k - 1).Pt, C.Pt(0).Pt) < 0.001 Then
                C.DX(0) = Math.Max(C.DX(0), C.DX(k - 1))
                C.DY(0) = Math.Max(C.DY(0), C.DY(k - 1))
                k -= 1
            End If
            C.Num = k
            C.NewPts(k)
            Return C
        End Function

        ''' <summary>The outline as a polyline; DY is a fillet radius where DX is below 0.001.</summary>
        Public Function GetPLine() As Entity.PLine
            Dim Radius(Num - 1) As Double
            For i As Integer = 0 To Num - 1
                If DX(i) < 0.001 Then Radius(i) = DY(i)
            Next
            Return ToPLine(Pt, Radius, Closed, Double.MaxValue, Math.PI / 18)
        End Function

        Public Sub GetBoundingBox(ByRef mn() As Double, ByRef mx() As Double, Optional ByVal third As Object = Nothing)
            mn = New Double() {Double.MaxValue, Double.MaxValue, 0}
            mx = New Double() {Double.MinValue, Double.MinValue, 0}
            For i As Integer = 0 To Num - 1
                For j As Integer = 0 To 1
                    mn(j) = Math.Min(mn(j), Pt(i).Pt(j))
                    mx(j) = Math.Max(mx(j), Pt(i).Pt(j))
                Next
            Next
        End Sub

        Public Function Copy() As CornerPt
            Dim C As New CornerPt With {.Num = Num, .Closed = Closed, .Hollow = Hollow, .FileIndex = FileIndex}
            C.NewPts(Num)
            For i As Integer = 0 To Num - 1
                C.Pt(i).Pt = Outline.Copy(Pt(i).Pt)
                C.DX(i) = DX(i) : C.DY(i) = DY(i)
            Next
            Return C
        End Function

        Public Sub Write()
            Dim F As Integer = FreeFile()
            FileOpen(F, FileIndex, OpenMode.Binary)
            FilePutObject(F, Num) : FilePutObject(F, Closed) : FilePutObject(F, Hollow)
            For i As Integer = 0 To Num - 1
                FilePutObject(F, Pt(i).Pt(0)) : FilePutObject(F, Pt(i).Pt(1))
                FilePutObject(F, DX(i)) : FilePutObject(F, DY(i))
            Next
            FileClose(F)
        End Sub

        Public Sub Input()
            If Not IO.File.Exists(FileIndex) Then Exit Sub
            Dim F As Integer = FreeFile()
            FileOpen(F, FileIndex, OpenMode.Binary)
            FileGetObject(F, Num) : FileGetObject(F, Closed) : FileGetObject(F, Hollow)
            Pt = Nothing
            NewPts(Num)
            For i As Integer = 0 To Num - 1
                FileGetObject(F, Pt(i).Pt(0)) : FileGetObject(F, Pt(i).Pt(1))
                FileGetObject(F, DX(i)) : FileGetObject(F, DY(i))
            Next
            FileClose(F)
        End Sub
    End Class

    Public Class Region
        Public Num As Integer
        Public Pt() As Entity.Point
        Public R() As Double

        Public Sub NewPts(ByVal n As Integer)
            Pt = Entity.Point.Resize(Pt, n)
            ReDim Preserve R(n - 1)
        End Sub

        ''' <summary>A new closed polyline, corners with R above 0.001 rounded, chords at most step long.</summary>
        Public Function GetPLine(ByVal [step] As Double) As Entity.PLine
            Return ToPLine(Pt, R, True, [step], Math.PI)
        End Function
    End Class

    Public Class Rectangle
        Public X0 As Double
        Public Y0 As Double
        Public Width As Double
        Public Height As Double
        Public FileIndex As String

        Public Function GetCornerPt() As CornerPt
            Return Corners(New Double() {X0, X0 + Width, X0 + Width, X0}, New Double() {Y0, Y0, Y0 + Height, Y0 + Height})
        End Function

        Public Sub Write()
            Dim F As Integer = FreeFile()
            FileOpen(F, FileIndex, OpenMode.Binary)
            FilePutObject(F, X0) : FilePutObject(F, Y0) : FilePutObject(F, Width) : FilePutObject(F, Height)
            FileClose(F)
        End Sub

        Public Sub Input()
            If Not IO.File.Exists(FileIndex) Then Exit Sub
            Dim F As Integer = FreeFile()
            FileOpen(F, FileIndex, OpenMode.Binary)
            FileGetObject(F, X0) : FileGetObject(F, Y0) : FileGetObject(F, Width) : FileGetObject(F, Height)
            FileClose(F)
        End Sub

        Friend Shared Function Corners(ByVal x() As Double, ByVal y() As Double) As CornerPt
            Dim C As New CornerPt With {.Num = 4, .Closed = True}
            C.NewPts(4)
            For i As Integer = 0 To 3
                C.Pt(i).Pt = New Double() {x(i), y(i), 0}
            Next
            Return C
        End Function
    End Class

    ''' <summary>A trapezoid with horizontal top and bottom about the vertical axis at X0; a Negative
    ''' one is a hole and counts with negative area and inertia. A value: each copy is its own.</summary>
    Public Structure Trapezoid
        Public X0 As Double
        Public Y1 As Double
        Public Y2 As Double
        Public B1 As Double
        Public B2 As Double
        Public Negative As Boolean
        Public FileIndex As String

        Private ReadOnly Property Sign() As Double
            Get
                Return If(Negative, -1, 1)
            End Get
        End Property

        Public ReadOnly Property Area() As Double
            Get
                Return Sign * (B1 + B2) * (Y2 - Y1) / 2
            End Get
        End Property

        Public ReadOnly Property CentroidX0() As Double
            Get
                Return X0
            End Get
        End Property

        Public ReadOnly Property CentroidY0() As Double
            Get
                Return Y1 + (Y2 - Y1) * (B1 + 2 * B2) / (3 * (B1 + B2))
            End Get
        End Property

        ''' <summary>About the horizontal axis through its centroid.</summary>
        Public ReadOnly Property Iz() As Double
            Get
                Return Sign * (Y2 - Y1) ^ 3 * (B1 ^ 2 + 4 * B1 * B2 + B2 ^ 2) / (36 * (B1 + B2))
            End Get
        End Property

        ''' <summary>About its own vertical axis.</summary>
        Public ReadOnly Property Iy() As Double
            Get
                Return Sign * (Y2 - Y1) * (B1 + B2) * (B1 ^ 2 + B2 ^ 2) / 48
            End Get
        End Property

        Public ReadOnly Property Jx() As Double
            Get
                Return 0
            End Get
        End Property

        Public Function GetCornerPt() As CornerPt
            Return Rectangle.Corners(New Double() {X0 - B1 / 2, X0 + B1 / 2, X0 + B2 / 2, X0 - B2 / 2}, New Double() {Y1, Y1, Y2, Y2})
        End Function

        Public Sub Write()
            Dim F As Integer = FreeFile()
            FileOpen(F, FileIndex, OpenMode.Binary)
            FilePutObject(F, X0) : FilePutObject(F, Y1) : FilePutObject(F, Y2)
            FilePutObject(F, B1) : FilePutObject(F, B2) : FilePutObject(F, Negative)
            FileClose(F)
        End Sub

        Public Sub Input()
            If Not IO.File.Exists(FileIndex) Then Exit Sub
            Dim F As Integer = FreeFile()
            FileOpen(F, FileIndex, OpenMode.Binary)
            FileGetObject(F, X0) : FileGetObject(F, Y1) : FileGetObject(F, Y2)
            FileGetObject(F, B1) : FileGetObject(F, B2) : FileGetObject(F, Negative)
            FileClose(F)
        End Sub

        ''' <summary>The section halfway between two: means pair by pair, the extra ones copied.</summary>
        Public Shared Function GetMidTrapezoid(ByVal a() As Trapezoid, ByVal b() As Trapezoid) As Trapezoid()
            If a Is Nothing And b Is Nothing Then Return Nothing
            If a Is Nothing Then a = New Trapezoid() {}
            If b Is Nothing Then b = New Trapezoid() {}
            Dim Halfway(Math.Max(a.Length, b.Length) - 1) As Trapezoid
            For i As Integer = 0 To UBound(Halfway)
                If i < a.Length And i < b.Length Then
                    Halfway(i) = New Trapezoid With {.X0 = (a(i).X0 + b(i).X0) / 2, .Y1 = (a(i).Y1 + b(i).Y1) / 2,
                        .Y2 = (a(i).Y2 + b(i).Y2) / 2, .B1 = (a(i).B1 + b(i).B1) / 2, .B2 = (a(i).B2 + b(i).B2) / 2,
                        .Negative = a(i).Negative}
                Else
                    Dim T As Trapezoid = If(i < a.Length, a(i), b(i))
                    Halfway(i) = New Trapezoid With {.X0 = T.X0, .Y1 = T.Y1, .Y2 = T.Y2, .B1 = T.B1, .B2 = T.B2, .Negative = T.Negative}
                End If
            Next
            Return Halfway
        End Function

        ''' <summary>The positive trapezoids followed by the negative ones; Nothing when both are empty.</summary>
        Public Shared Function CombineI_Trapezoid(ByVal pos() As Trapezoid, ByVal neg() As Trapezoid) As Trapezoid()
            Dim All As New List(Of Trapezoid)
            If pos IsNot Nothing Then All.AddRange(pos)
            If neg IsNot Nothing Then All.AddRange(neg)
            If All.Count = 0 Then Return Nothing
            Return All.ToArray()
        End Function
    End Structure

End Namespace
