''' <summary>Job 1: the window opens, restores its options and the lower box's last text.</summary>
Public Class StartTests
    <Fact>
    Sub StartRestoresTheLowerBoxFromTextbox2()
        File.WriteAllText(Application.StartupPath & "/textbox2.txt", "kaydedilen metin")
        Using f = Start()
            Assert.Equal("GalteZa!", f.Text)
            Assert.Equal("kaydedilen metin", f.TextBox2.Text)
            Assert.True(f.RadioButton2.Checked And f.RadioButton3.Checked And f.RadioButton6.Checked)
        End Using
        File.Delete(Application.StartupPath & "/textbox2.txt")
    End Sub
End Class
