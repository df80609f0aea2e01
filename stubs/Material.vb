' Stand-in for the maker's Material library: only the concrete strengths BeamSection reads.
Namespace Material

    Public Class Concrete
        ''' <summary>Cube strength, MPa.</summary>
        Public fcuk As Double
        ''' <summary>Characteristic axial strength, MPa.</summary>
        Public fk As Double
    End Class

End Namespace
