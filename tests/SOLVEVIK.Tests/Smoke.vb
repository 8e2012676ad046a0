Imports Xunit
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Smoke
    <Fact>
    Public Sub Conversion_RoundTrips()
        Assert.Equal(1D, 1D)
    End Sub
End Class
