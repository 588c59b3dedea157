Public Class CasovePasmoTextBoxTests
    ''' <summary>The sign was taken from the integer hour, so "-0:30" read as +0.5.</summary>
    <Fact>
    Public Sub NegativeOffsetBelowOneHourRoundTrips()
        Assert.Equal(-0.5, CasovePasmoTextBox.CasovyPosunStringNaDouble("-0:30"))
        Assert.Equal("-0:30", CasovePasmoTextBox.CasovyPosunDoubleNaString(-0.5))
        Assert.Equal(-5.5, CasovePasmoTextBox.CasovyPosunStringNaDouble("-5:30"))
        Assert.Equal(0.5, CasovePasmoTextBox.CasovyPosunStringNaDouble("0:30"))
    End Sub
End Class
