Public Class DataTests
    <Fact>
    Public Sub ConstantDepthGirderRoundTrips()
        Using P As New Project()
            Dim D As Data = P.WriteGirder("20,20")
            Dim R As New Data(P.ItemPath, "B1")
            R.Input()
            Assert.False(R.NoBeam)
            Assert.Equal(2, R.SpanNum)
            Assert.Equal(40.0, R.SumL)
            Assert.Equal("20+20m", R.SpansCompose)
            Assert.Equal(New Double() {-0.1, 20, 40.1}, R.PierCenterX)
        End Using
    End Sub
End Class
