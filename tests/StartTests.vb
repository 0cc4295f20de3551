''' <summary>
''' Checks the form's starting state: JPEG checked, the prefix option chosen, the two affix boxes'
''' default texts, and an icon set.
''' </summary>
Public Class StartTests
    <Fact>
    Sub OpensWithJpegAndPrefixChosen()
        Using ui As New Ui
            Assert.True(ui.Find(Of CheckBox)("chbJPEG").Checked)
            Assert.True(ui.Find(Of RadioButton)("rbADD1").Checked)
            Assert.Equal("BAK_", ui.Find(Of TextBox)("txtADD1").Text)
            Assert.Equal("_BAK", ui.Find(Of TextBox)("txtADD2").Text)
            Assert.NotNull(ui.Form.Icon)
        End Using
    End Sub
End Class
