''' <summary>Job 3: Altogether Conversion of the lower box into the upper box.</summary>
Public Class ConversionTests
    <Fact>
    Sub AltogetherConversionTurnsTurkishLettersToCyrillic()
        Using f = Start()
            Assert.Equal("мeрхаба", Converted(f, "merhaba"))
        End Using
    End Sub
End Class
