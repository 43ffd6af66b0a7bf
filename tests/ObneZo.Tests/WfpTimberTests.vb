Imports WfpTimber
Imports Xunit

Public Class WfpTimberTests

    ' Huber's formula: V = π/4 · d² · L; d = 30 cm, L = 4 m gives 0.28274 m³ a piece.
    <Fact>
    Public Sub RundKubatur_HuberVolumeWithBarkDeduction()
        Assert.Equal(0.283, TimberCalculator.CalculateRundKubatur("1", "30", "4", "", True), 9)
        ' 10 % bark: 0.28274 · 0.9 = 0.25447, rounded per piece to 0.254, times 3 pieces.
        Assert.Equal(0.762, TimberCalculator.CalculateRundKubatur("3", "30", "4", "10", True), 9)
        ' 2 cm bark off the diameter: π/4 · 0.28² · 4 = 0.24630.
        Assert.Equal(0.246, TimberCalculator.CalculateRundKubatur("1", "30", "4", "2", False), 9)
        Assert.Equal(0.24630, TimberCalculator.CalculateRundKubatur("1", "30", "4", "2", False, 5), 9)
        Assert.Equal(0.0, TimberCalculator.CalculateRundKubatur("2", "", "4", "2", False))
    End Sub

End Class
