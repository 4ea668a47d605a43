Public Class Form1Tests
    <Fact>
    Public Sub OpensWithTitleAndMagicBlocksChosen()
        Using form As New Form1()
            form.Show()
            Application.DoEvents()
            Assert.Equal("Norvania Utility 1.4", form.Text)
            Assert.Equal("MagicBlocks", GetType(Form1).GetField("environment", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form))
        End Using
    End Sub
End Class
