' Stand-in for the maker's Entity library: points, lines and polylines, their offsets and plane
' intersections, rewritten from what BeamSection calls. Coordinates are Double() of three, y upward.
' Entity.Drawing is a plain stand-in for the CAD host the library draws into: it prints each entity.
Imports System.Globalization

Namespace Entity

    Public Class Point
        Public Pt() As Double = New Double(2) {}

        ''' <summary>The points sized to n entries, those there kept and new slots filled with new Points.</summary>
        Friend Shared Function Resize(ByVal Pts() As Point, ByVal n As Integer) As Point()
            ReDim Preserve Pts(n - 1)
            For i As Integer = 0 To n - 1
                If Pts(i) Is Nothing Then Pts(i) = New Point
            Next
            Return Pts
        End Function
    End Class

    Public Class Line
        Public Pt1() As Double = New Double(2) {}
        Public Pt2() As Double = New Double(2) {}
        Public Layer As String

        ''' <summary>A new line lengthened by d1 beyond Pt1 and d2 beyond Pt2.</summary>
        Public Function Extend(ByVal d1 As Double, ByVal d2 As Double) As Line
            Dim L As Double = Geometry.Geometry2D.Distance(Pt1, Pt2)
            Dim ux As Double = (Pt2(0) - Pt1(0)) / L, uy As Double = (Pt2(1) - Pt1(1)) / L
            Dim Longer As New Line With {.Layer = Layer}
            Longer.Pt1 = New Double() {Pt1(0) - d1 * ux, Pt1(1) - d1 * uy, 0}
            Longer.Pt2 = New Double() {Pt2(0) + d2 * ux, Pt2(1) + d2 * uy, 0}
            Return Longer
        End Function
    End Class

    Public Class PLine
        Public PtNum As Integer
        Public Pt() As Point
        Public Layer As String
        Public PtLength() As Double
        Public Mile() As Double

        ''' <summary>Sizes Pt to PtNum entries, keeping the points there and filling new slots.</summary>
        Public Sub NewPoint()
            Pt = Point.Resize(Pt, PtNum)
        End Sub

        Public Sub NewPoint(ByVal n As Integer)
            PtNum = n
            NewPoint()
        End Sub

        Public ReadOnly Property Pt1() As Double()
            Get
                Return Pt(0).Pt
            End Get
        End Property

        Public ReadOnly Property Pt2() As Double()
            Get
                Return Pt(PtNum - 1).Pt
            End Get
        End Property

        ''' <summary>y at x on the first non-vertical segment that spans x; beyond the line, its nearest
        ''' end segment carried on.</summary>
        Public Function GetMidYFromX(ByVal x As Double) As Double
            For i As Integer = 0 To PtNum - 2
                Dim a() As Double = Pt(i).Pt, b() As Double = Pt(i + 1).Pt
                If Math.Abs(b(0) - a(0)) < 0.000000001 Then Continue For
                If x >= Math.Min(a(0), b(0)) AndAlso x <= Math.Max(a(0), b(0)) Then Return YOn(i, x)
            Next
            ' Outside: the end whose x lies nearer to x gives the segment to carry on.
            Dim FromStart As Boolean = Math.Abs(x - Pt(0).Pt(0)) <= Math.Abs(x - Pt(PtNum - 1).Pt(0))
            For k As Integer = 0 To PtNum - 2
                Dim i As Integer = If(FromStart, k, PtNum - 2 - k)
                If Math.Abs(Pt(i + 1).Pt(0) - Pt(i).Pt(0)) >= 0.000000001 Then Return YOn(i, x)
            Next
            Return Pt(0).Pt(1)
        End Function

        Private Function YOn(ByVal i As Integer, ByVal x As Double) As Double
            Dim a() As Double = Pt(i).Pt, b() As Double = Pt(i + 1).Pt
            Return Maths.Geometry.MidValue(a(0), a(1), b(0), b(1), x)
        End Function

        Public Function GetMidPointFromX(ByVal x As Double) As Double()
            Return New Double() {x, GetMidYFromX(x), 0}
        End Function

        ''' <summary>Fills PtLength with the distance along the line at each point.</summary>
        Public Sub GetPtLength()
            ReDim PtLength(PtNum - 1)
            For i As Integer = 1 To PtNum - 1
                PtLength(i) = PtLength(i - 1) + Geometry.Geometry2D.Distance(Pt(i - 1).Pt, Pt(i).Pt)
            Next
        End Sub
    End Class

    ''' <summary>Parallel lines and polylines; right and left are taken facing from one point to the next.</summary>
    Public Class OffSet
        Private Shared Function Moved(ByVal p1() As Double, ByVal p2() As Double, ByVal d As Double) As Line
            Dim L As Double = Geometry.Geometry2D.Distance(p1, p2)
            Dim nx As Double = (p2(1) - p1(1)) / L * d, ny As Double = -(p2(0) - p1(0)) / L * d
            Dim M As New Line
            M.Pt1 = New Double() {p1(0) + nx, p1(1) + ny, 0}
            M.Pt2 = New Double() {p2(0) + nx, p2(1) + ny, 0}
            Return M
        End Function

        Public Shared Function OffsetAtRight(ByVal l As Line, ByVal d As Double) As Line
            Dim M As Line = Moved(l.Pt1, l.Pt2, d)
            M.Layer = l.Layer
            Return M
        End Function

        Public Shared Function OffsetAtLeft(ByVal l As Line, ByVal d As Double) As Line
            Return OffsetAtRight(l, -d)
        End Function

        ''' <summary>Each segment moved d to its right, neighbours met at their intersection, the two
        ''' end points moved square to their own segment.</summary>
        Public Shared Function OffsetAtRight(ByVal pl As PLine, ByVal d As Double) As PLine
            Dim Pts As New List(Of Double())
            For i As Integer = 0 To pl.PtNum - 1
                If Pts.Count = 0 OrElse Geometry.Geometry2D.Distance(Pts(Pts.Count - 1), pl.Pt(i).Pt) > 0.000001 Then Pts.Add(pl.Pt(i).Pt)
            Next
            Dim Segs As New List(Of Line)
            For i As Integer = 0 To Pts.Count - 2
                Segs.Add(Moved(Pts(i), Pts(i + 1), d))
            Next
            Dim Result As New PLine With {.Layer = pl.Layer}
            Result.NewPoint(Pts.Count)
            If Segs.Count = 0 Then Return Result
            Result.Pt(0).Pt = Segs(0).Pt1
            For i As Integer = 1 To Segs.Count - 1
                Dim Meet() As Double = Geometry.Geometry2D.GetIntersection(Segs(i - 1), Segs(i))
                Result.Pt(i).Pt = If(Meet, Segs(i).Pt1)
            Next
            Result.Pt(Segs.Count).Pt = Segs(Segs.Count - 1).Pt2
            Return Result
        End Function

        ''' <summary>The offset to the right of a polyline taken as open.</summary>
        Public Shared Function Offset(ByVal pl As PLine, ByVal d As Double) As PLine
            Return OffsetAtRight(pl, d)
        End Function
    End Class

    ''' <summary>Plain stand-in for the CAD host: writes each entity as one line on standard output.</summary>
    Public Class Drawing
        Private Shared Function XY(ByVal p() As Double) As String
            Return p(0).ToString("0.000", CultureInfo.InvariantCulture) & "," & p(1).ToString("0.000", CultureInfo.InvariantCulture)
        End Function

        Public Sub DrawingLine(ByVal l As Line)
            Console.WriteLine("LINE " & l.Layer & " " & XY(l.Pt1) & " " & XY(l.Pt2))
        End Sub

        Public Sub DrawingPLine(ByVal pl As PLine, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean)
            Dim Text As String = "PLINE " & pl.Layer & " " & pl.PtNum
            For i As Integer = 0 To pl.PtNum - 1
                Text &= " " & XY(pl.Pt(i).Pt)
            Next
            Console.WriteLine(Text)
        End Sub
    End Class

End Namespace

Namespace Entity.Geometry

    Public Module Geometry2D
        Public Function Distance(ByVal p1() As Double, ByVal p2() As Double) As Double
            Return Maths.Geometry.Distance(p1, p2)
        End Function

        ''' <summary>Where the two lines, taken as endless, meet; Nothing when parallel.</summary>
        Public Function GetIntersection(ByVal a As Line, ByVal b As Line) As Double()
            Dim ax As Double = a.Pt2(0) - a.Pt1(0), ay As Double = a.Pt2(1) - a.Pt1(1)
            Dim bx As Double = b.Pt2(0) - b.Pt1(0), by As Double = b.Pt2(1) - b.Pt1(1)
            Dim Den As Double = ax * by - ay * bx
            If Math.Abs(Den) < 0.000000000001 * (ax * ax + ay * ay + bx * bx + by * by) Then Return Nothing
            Dim t As Double = ((b.Pt1(0) - a.Pt1(0)) * by - (b.Pt1(1) - a.Pt1(1)) * bx) / Den
            Return New Double() {a.Pt1(0) + t * ax, a.Pt1(1) + t * ay, 0}
        End Function

        ''' <summary>Where the endless line a first crosses a segment of b, ends included.</summary>
        Public Function GetIntersection(ByVal a As Line, ByVal b As PLine) As Double()
            For i As Integer = 0 To b.PtNum - 2
                Dim Seg As New Line With {.Pt1 = b.Pt(i).Pt, .Pt2 = b.Pt(i + 1).Pt}
                Dim P() As Double = GetIntersection(a, Seg)
                If P Is Nothing Then Continue For
                Dim L As Double = Distance(Seg.Pt1, Seg.Pt2)
                If Distance(Seg.Pt1, P) <= L + 0.000001 AndAlso Distance(Seg.Pt2, P) <= L + 0.000001 Then Return P
            Next
            Return Nothing
        End Function

        ''' <summary>The chamfer cutting a corner: Pt1 on corner→pA and Pt2 on corner→pB, Pt2 lying dx
        ''' across and dy up or down from Pt1, each the way pB's edge turns from pA's.</summary>
        Public Function GetCharmferLine(ByVal pA() As Double, ByVal corner() As Double, ByVal pB() As Double, ByVal dx As Double, ByVal dy As Double) As Line
            Dim L As Double = Distance(corner, pA), M As Double = Distance(corner, pB)
            Dim ax As Double = (pA(0) - corner(0)) / L, ay As Double = (pA(1) - corner(1)) / L
            Dim bx As Double = (pB(0) - corner(0)) / M, by As Double = (pB(1) - corner(1)) / M
            Dim Across As Double = Math.Sign(bx - ax) * dx, Rise As Double = Math.Sign(by - ay) * dy
            ' Pt2 - Pt1 = t·b - s·a = (Across, Rise), solved for s and t.
            Dim Den As Double = ax * by - ay * bx
            Dim s As Double = (bx * Rise - by * Across) / Den, t As Double = (ax * Rise - ay * Across) / Den
            Dim Chamfer As New Line
            Chamfer.Pt1 = New Double() {corner(0) + s * ax, corner(1) + s * ay, 0}
            Chamfer.Pt2 = New Double() {corner(0) + t * bx, corner(1) + t * by, 0}
            Return Chamfer
        End Function
    End Module

End Namespace
