''' <summary>
''' One test a job, each through Form1's own menu commands and events.
''' </summary>
Public Class JobTests

    <Fact>
    Sub Start_ShowsTitleZoomAndFilter()
        Using F = Kidou()
            Assert.Equal("DfClipView Ver1.1.0 （試用制限あり）", F.Text)
            Assert.Equal("拡大率:100.0 %", F.ToolStripStatusLabel3.Text)
            Assert.Equal("フィルタ種別:フィルタなし", F.ToolStripStatusLabel6.Text)
            Assert.False(F.テキストの取り出しToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Sub CopyText_TableFilterGivesCellsByTabAndRowsByCrLf()
        Using F = Kidou()
            Yobu(F, "ReadDxf", Dxf(Hyou()))
            F.F1.PerformClick()
            Sentaku(F, -10, 210, 310, -10)
            Dim Msg = Kakunin(Sub() F.テキストの取り出しToolStripMenuItem.PerformClick())
            Assert.Equal("品名" & vbTab & "数量" & vbTab & "単価" & vbCrLf & "りんご" & vbTab & "3" & vbTab & "120", Clipboard.GetText)
            Assert.Equal({"使用制限"}, Msg)
            Assert.False(F.テキストの取り出しToolStripMenuItem.Enabled)
        End Using
    End Sub

End Class
