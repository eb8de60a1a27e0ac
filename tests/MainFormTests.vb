Public Class MainFormTests

    <Fact>
    Public Sub MainWindowLoadsAndPaints()
        Using Form As New MAIN_FRM
            Form.Show()
            Form.AeroPanel.DrawToBitmap(New Bitmap(100, 15), New Rectangle(0, 0, 100, 15))
            Assert.Equal("Ready!", Form.ToolStripStatusLabel1.Text)
        End Using
    End Sub

End Class
