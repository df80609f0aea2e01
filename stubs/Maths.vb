' Stand-in for the maker's Maths library (lists, plane geometry, file listings, line crossings),
' rewritten from what BeamSection calls. Points are Double() of three: x, y, z.
Namespace Maths

    Public NotInheritable Class Array
        Private Shared ReadOnly Separators As Char() = {","c, "，"c, ";"c, "；"c, "、"c, " "c, ChrW(9), "+"c}

        ''' <summary>The items of a typed list; Nothing when the text holds none.</summary>
        Public Shared Function ApartString(ByVal s As String) As String()
            If s Is Nothing Then Return Nothing
            Dim Items() As String = s.Split(Separators, StringSplitOptions.RemoveEmptyEntries)
            If Items.Length = 0 Then Return Nothing
            Return Items
        End Function

        Public Shared Function ApartDouble(ByVal s As String) As Double()
            Dim Items() As String = ApartString(s)
            If Items Is Nothing Then Return Nothing
            Dim Values(UBound(Items)) As Double
            For i As Integer = 0 To UBound(Items)
                Values(i) = CDbl(Items(i))
            Next
            Return Values
        End Function

        ''' <summary>First item into a, second into b; one item gives both.</summary>
        Public Shared Sub GetTwoString(ByVal s As String, ByRef a As Double, ByRef b As Double)
            Dim Values() As Double = ApartDouble(s)
            If Values Is Nothing Then Exit Sub
            a = Values(0)
            b = Values(Math.Min(1, UBound(Values)))
        End Sub

        Public Shared Sub MintoMax(ByVal a() As Double)
            If a IsNot Nothing Then System.Array.Sort(a)
        End Sub

        ''' <summary>Drops each value within tol of one kept before it; the order stays.</summary>
        Public Shared Function RejectSame(ByRef a() As Double, ByVal tol As Double) As Double()
            If a Is Nothing Then Return Nothing
            Dim Kept As New List(Of Double)
            For Each v As Double In a
                If Not Kept.Exists(Function(k) Math.Abs(k - v) < tol) Then Kept.Add(v)
            Next
            a = Kept.ToArray()
            Return a
        End Function

        Public Shared Function AddArray(ByVal a() As String, ByVal b() As String) As String()
            Dim All As New List(Of String)
            If a IsNot Nothing Then All.AddRange(a)
            If b IsNot Nothing Then All.AddRange(b)
            Return All.ToArray()
        End Function
    End Class

    Public NotInheritable Class Geometry
        ''' <summary>The straight line through (x1, y1) and (x2, y2) at x.</summary>
        Public Shared Function MidValue(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal x As Double) As Double
            If x1 = x2 Then Return y1
            Return y1 + (y2 - y1) * (x - x1) / (x2 - x1)
        End Function

        Public Shared Function Distance(ByVal p1() As Double, ByVal p2() As Double) As Double
            Return Math.Sqrt((p2(0) - p1(0)) ^ 2 + (p2(1) - p1(1)) ^ 2)
        End Function

        ''' <summary>The point at distance d from p0 toward p1.</summary>
        Public Shared Function PointAtLine(ByVal d As Double, ByVal p0() As Double, ByVal p1() As Double) As Double()
            Dim L As Double = Distance(p0, p1)
            If L = 0 Then Return New Double() {p0(0), p0(1), 0}
            Return New Double() {p0(0) + d * (p1(0) - p0(0)) / L, p0(1) + d * (p1(1) - p0(1)) / L, 0}
        End Function

        ''' <summary>The point d from p1, square to p0→p1, on its right (clockwise).</summary>
        Public Shared Function RightPoint(ByVal p0() As Double, ByVal p1() As Double, ByVal d As Double) As Double()
            Dim Ahead() As Double = PointAtLine(d, p0, p1)
            Return New Double() {p1(0) + (Ahead(1) - p0(1)), p1(1) - (Ahead(0) - p0(0)), 0}
        End Function

        Public Shared Function LeftPoint(ByVal p0() As Double, ByVal p1() As Double, ByVal d As Double) As Double()
            Dim Ahead() As Double = PointAtLine(d, p0, p1)
            Return New Double() {p1(0) - (Ahead(1) - p0(1)), p1(1) + (Ahead(0) - p0(0)), 0}
        End Function

        ''' <summary>Centre of the circle of radius r tangent to corner→pA and corner→pB.</summary>
        Public Shared Function GetArcMidPt(ByVal pA() As Double, ByVal corner() As Double, ByVal pB() As Double, ByVal r As Double) As Double()
            Dim UA() As Double = PointAtLine(1, corner, pA)
            Dim UB() As Double = PointAtLine(1, corner, pB)
            Dim Bx As Double = UA(0) + UB(0) - 2 * corner(0), By As Double = UA(1) + UB(1) - 2 * corner(1)
            Dim HalfAngle As Double = Math.Acos(Math.Max(-1, Math.Min(1, (UA(0) - corner(0)) * (UB(0) - corner(0)) + (UA(1) - corner(1)) * (UB(1) - corner(1))))) / 2
            Dim Along As Double = r / Math.Sin(HalfAngle)
            Dim L As Double = Math.Sqrt(Bx * Bx + By * By)
            Return New Double() {corner(0) + Along * Bx / L, corner(1) + Along * By / L, 0}
        End Function
    End Class

    Public NotInheritable Class Files
        ''' <summary>The part of a path after its last \ or /, whichever separator the caller used.</summary>
        Friend Shared Function LastPart(ByVal path As String) As String
            Return path.Substring(Math.Max(path.LastIndexOf("\"c), path.LastIndexOf("/"c)) + 1)
        End Function

        Private Shared Sub SplitPattern(ByVal pattern As String, ByRef folder As String, ByRef mask As String)
            Dim k As Integer = Math.Max(pattern.LastIndexOf("\"c), pattern.LastIndexOf("/"c))
            folder = pattern.Substring(0, k + 1)
            mask = pattern.Substring(k + 1)
        End Sub

        ''' <summary>Full paths of the files matching the pattern; Nothing when none.</summary>
        Public Shared Function GetFiles(ByVal pattern As String) As String()
            Dim Folder As String = Nothing, Mask As String = Nothing
            SplitPattern(pattern, Folder, Mask)
            If Not IO.Directory.Exists(Folder) Then Return Nothing
            Dim Found() As String = IO.Directory.GetFiles(Folder, Mask)
            If Found.Length = 0 Then Return Nothing
            System.Array.Sort(Found)
            Return Found
        End Function

        ''' <summary>The names of the folders inside folder, sorted; Nothing when none.</summary>
        Public Shared Function GetDirString(ByVal folder As String) As String()
            If Not IO.Directory.Exists(folder) Then Return Nothing
            Dim Dirs() As String = IO.Directory.GetDirectories(folder)
            If Dirs.Length = 0 Then Return Nothing
            For i As Integer = 0 To UBound(Dirs)
                Dirs(i) = LastPart(Dirs(i).TrimEnd("\"c, "/"c))
            Next
            System.Array.Sort(Dirs, StringComparer.Ordinal)
            Return Dirs
        End Function
    End Class

    Public NotInheritable Class Cross
        ''' <summary>Where the line through p1 with slope k1 meets the one through p2 with slope k2.</summary>
        Public Shared Function GetIntersection(ByVal p1() As Double, ByVal k1 As Double, ByVal p2() As Double, ByVal k2 As Double) As Double()
            If Math.Abs(k1 - k2) < 0.000000000001 Then Return Nothing
            ' Measured from p1, and y taken on the flatter line, so a near-vertical line keeps its precision.
            Dim t As Double = (p2(1) - p1(1) + k2 * (p1(0) - p2(0))) / (k1 - k2)
            Dim x As Double = p1(0) + t
            If Math.Abs(k1) <= Math.Abs(k2) Then Return New Double() {x, p1(1) + k1 * t, 0}
            Return New Double() {x, p2(1) + k2 * (x - p2(0)), 0}
        End Function
    End Class

End Namespace
