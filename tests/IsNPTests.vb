Imports Xunit

''' <summary>
''' Checks isNP against values below two, values decided by the sieve list up to 30030, and
''' composites and primes above it that the wheel loop must decide.
''' </summary>
Public Class IsNPTests

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    <InlineData(-7)>
    Public Sub BelowTwoIsNotPrime(nb As Double)
        ' The parameter is a Double, so these negative and zero values reach isNP without
        ' conversion.
        Assert.False(NBP.Module1.isNP(nb))
    End Sub

    <Fact>
    Public Sub UpToTheBassinTheSieveListDecides()
        Assert.True(NBP.Module1.isNP(2))
        Assert.True(NBP.Module1.isNP(30029))
        ' 30030 = 2 * 3 * 5 * 7 * 11 * 13, the wheel step, so the last list entry must reject it.
        Assert.False(NBP.Module1.isNP(30030))
    End Sub

    <Fact>
    Public Sub CompositesAreFoundBySieveFactorOrByTheWheel()
        ' 999999999999 = 3 * 3 * 3 * 7 * 11 * 13 * 37 * 101 * 9901
        Assert.False(NBP.Module1.isNP(999999999999))
        ' 30047 * 30059: both factors lie above the sieve list, so only the wheel loop finds them.
        Assert.False(NBP.Module1.isNP(903182773))
        ' 35521 = 5491 + 30030 (5491 = 17 * 17 * 19) and 120121 = 1 + 4 * 30030: the wheel must try both.
        Assert.False(NBP.Module1.isNP(1261741441))
        ' 14429054641 = 120121 * 120121 and 1261741441 = 35521 * 35521, one square for each case
        ' named above.
        Assert.False(NBP.Module1.isNP(14429054641))
    End Sub

    <Fact>
    Public Sub PrimesAboveTheBassinPassTheWheel()
        Assert.True(NBP.Module1.isNP(1000000007))
        Assert.True(NBP.Module1.isNP(999999999989))
    End Sub

End Class
