''' <summary>Job 3: Altogether Conversion of the lower box into the upper box.</summary>
Public Class ConversionTests
    <Fact>
    Sub AltogetherConversionTurnsTurkishLettersToCyrillic()
        Using f = Start()
            f.TextBox2.Text = "merhaba"
            f.Button1.PerformClick()
            Assert.Equal(vbCrLf & vbCrLf & "мeрхаба", f.TextBox1.Text)
        End Using
    End Sub
End Class
