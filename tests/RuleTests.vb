''' <summary>
''' The rules the jobs rest on: what ReadDxf takes from a file, where Jyusin puts a text, how
''' SortRu arranges and leaves out texts, and which saved settings LoadData and LoadData2 accept.
''' </summary>
Public Class RuleTests

    <Fact>
    Sub ReadDxf_TakesPolylinesAndMtextSkipsHiddenLayersAndListsOtherEntities()
        Using F = Kidou()
            ' Layer B is hidden before the read, so the TEXT and LINE on it are skipped.
            NoLayer.Add("B")
            Otosu(F, Dxf(0, "LWPOLYLINE", 8, "A", 70, 1, 10, 0, 20, 0, 10, 100, 20, 0, 10, 100, 20, 100, 10, 0, 20, 100,
                         0, "LWPOLYLINE", 8, "A", 70, 0, 10, 0, 20, 0, 10, 100, 20, 0, 10, 100, 20, 100, 10, 0, 20, 100,
                         0, "POLYLINE", 8, "A", 70, 1, 0, "VERTEX", 8, "A", 10, 0, 20, 0, 0, "VERTEX", 8, "A", 10, 50, 20, 0,
                         0, "VERTEX", 8, "A", 10, 50, 20, 50, 0, "SEQEND", 8, "A",
                         0, "MTEXT", 8, "A", 10, 10, 20, 10, 40, 10, 71, 5, 3, "見積", 1, "\P表",
                         0, "TEXT", 8, "B", 10, 20, 20, 20, 40, 10, 1, "隠す",
                         0, "LINE", 8, "B", 10, 0, 20, 50, 11, 100, 21, 50,
                         0, "INSERT", 8, "A", 2, "BLK", 10, 0, 20, 0))
            ' The closed LWPOLYLINE gives four edges and the open one three, while the closed
            ' three-vertex POLYLINE gives two level edges and a dropped diagonal: 2+2+1 = 5
            ' horizontal and 2+1+1 = 4 vertical.
            Assert.Equal({5, 4}, {LineXM.Count, LineYM.Count})
            Assert.Equal({"LWPOLYLINE", "POLYLINE"}, LineXM.Cast(Of String).Select(Function(R) R.Split(vbCr)(7)).Distinct)
            ' MTEXT joins its 3 and 1 groups, turning \P into a space; the record's first field is
            ' empty, and the position follows as <Xr>: and <Yr>: fields.
            Assert.Equal({"", "見積 表", "<Xr>:", "10", "<Yr>:", "10"}, CStr(TexM(0)).Split(vbCr).Take(6))
            Assert.Equal(1, TexM.Count)
            ' B is listed in AcLayer even though it is hidden.
            Assert.Equal({"A", "B"}, AcLayer.Cast(Of String))
            Assert.Equal({"124" & vbCr & "INSERT"}, NoBlk.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Sub ReadDxf_TableLinesAreLongEnoughAndLevelWithinCosLm()
        Using F = Kidou()
            ' These lines carry no layer code: the first is 20 long, the second rises 0.87 over
            ' 100, and the third rises 3.5 over 100.
            Otosu(F, Dxf(0, "LINE", 10, 0, 20, 0, 11, 20, 21, 0,
                         0, "LINE", 10, 0, 20, 10, 11, 100, 21, 10.87,
                         0, "LINE", 10, 0, 20, 20, 11, 100, 21, 23.5))
            ' Only the second line counts: the first is too short for the starting LgLmt, and the
            ' third is too steep for the starting CosLm.
            Assert.Equal(1, LineXM.Count)
            Assert.Equal(0, LineYM.Count)
        End Using
    End Sub

    <Fact>
    Sub Jyusin_GivesTheCentreInDrawingUnitsWithAndWithoutAngle()
        Using F = Kidou()
            Dim Ret() As Single = Nothing
            ' Left-aligned text at 100,100, 10 wide and 10 high.
            Dim Dat() As Single = {100, 100, 0, 0, 0, 0, 0, 0, 0, 5, 10, 0, 0}
            F.Jyusin(Dat, Ret)
            ' Ret(2) and Ret(3) are the centre, 5 to the right of and 5 above the point.
            Assert.Equal({100, 110, 105, 105}, Ret)
            Dat(6) = 90
            F.Jyusin(Dat, Ret)
            ' Dat(6) is the angle: at 90 degrees the offset (5,5) turns to (-5,5), giving 95,105,
            ' and at -90 below it turns to (5,-5), giving 105,95.
            Assert.Equal(95, Ret(2), 3)
            Assert.Equal(105, Ret(3), 3)
            Dat(6) = -90
            F.Jyusin(Dat, Ret)
            Assert.Equal(105, Ret(2), 3)
            Assert.Equal(95, Ret(3), 3)
            ' Right-aligned, so the centre lies left of the point.
            Dat(6) = 90 : Dat(7) = 2
            ' Dat(7) = 2 makes the offset (-5,5) before turning, and at 90 degrees that becomes
            ' (-5,-5), giving 95,95.
            F.Jyusin(Dat, Ret)
            Assert.Equal(95, Ret(2), 3)
            Assert.Equal(95, Ret(3), 3)
        End Using
    End Sub

    ''' <summary>
    ''' Opens the table, selects all of it and returns SortRu's result under each given filter.
    ''' </summary>
    Private Function Hyoukekka(ByVal Flds() As Integer, Optional ByVal Kae As Action = Nothing) As String()
        Using F = HyouKidou()
            If Kae IsNot Nothing Then Kae()
            ' HyouKidou sets the selection box but does not run GetLineText, so it is called here
            ' through reflection before SortRu.
            Yobu(F, "GetLineText")
            Return Flds.Select(Function(N)
                                   ' Fld is shared and stays at the last filter tried after this
                                   ' returns.
                                   Fld = N
                                   Return SortRu()
                               End Function).ToArray
        End Using
    End Function

    <Fact>
    Sub SortRu_NoFilterRowsAndColumns()
        ' Filter 0 puts each text on its own line, filter 3 puts each table row on a line with
        ' spaces between cells, and filter 4 does the same for each column.
        Assert.Equal({"品名|数量|単価|りんご|3|120", "品名 数量 単価|りんご 3 120", "品名 りんご|数量 3|単価 120"},
                     Hyoukekka({0, 3, 4}).Select(Function(R) R.Replace(vbCrLf, "|")))
    End Sub

    <Fact>
    Sub SortRu_ExclusionWordsLeaveEmptyCellsKeptOrLeftOut()
        ' Filter 1 keeps the empty cells that "数量", "りんご" and "3" leave. Filter 2 leaves them
        ' out, yet still starts the second row with the row separator.
        Dim Kae As Action = Sub()
                                Flv(1) = Join({"1", "1", "3" & vbLf & "りんご", "量", ChrW(2) & "<TAB>" & ChrW(2), " ", ChrW(2) & "<CRLF>" & ChrW(2), "除外", "0"}, vbTab)
                                ' Flv(2) differs from Flv(1) only in its last field, the CheckBox1
                                ' flag.
                                Flv(2) = Flv(1).Substring(0, Flv(1).Length - 1) & "1"
                            End Sub
        Assert.Equal({"品名" & vbTab & vbTab & "単価" & vbCrLf & vbTab & vbTab & "120", "品名" & vbTab & "単価" & vbCrLf & "120"}, Hyoukekka({1, 2}, Kae))
    End Sub

    <Fact>
    Sub CopyText_TooFewLinesForTheTableIsAnErrorAndNoCopy()
        Using F = HyouKidou()
            F.F1.PerformClick()
            ' A box from X 50 to 150 takes in only the vertical line at X 100, which is too few to
            ' bound the table's cells.
            Sentaku(F, 50, 210, 150, -10)
            Assert.Equal({"エラー"}, Kakunin(Sub() F.テキストの取り出しToolStripMenuItem.PerformClick()))
            ' Nothing was copied, so trial mode has not switched extraction off.
            Assert.True(F.テキストの取り出しToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Sub SavedSettings_ValidOnesReplaceTheDefaultsInvalidOnesKeepThem()
        ' Kidou points SfD, Stf1 and Stf2 at a fresh folder, and the window itself is not needed.
        Kidou().Dispose()
        Directory.CreateDirectory(SfD)
        ' The two preset records are split by vbCr: the first, with 4 in its first field, is
        ' refused, and the second is taken as preset 1.
        File.WriteAllText(Stf2, Join({"4" & vbTab & "0" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "壊れ" & vbTab & "1", Join({"2", "0", "", "", "", ",", "", "行", "1"}, vbTab)}, vbCr), Enc)
        LoadData()
        Assert.Equal("フィルタなし", Flv(0).Split(vbTab)(7))
        Assert.Equal("行", Flv(1).Split(vbTab)(7))
        Fld = 6
        ' LoadData2 does not accept 1234 for Canbas, so it refuses the whole file: all four values
        ' are the fallbacks asserted below, and Fld keeps the 6 set above.
        File.WriteAllText(Stf1, Join({"5", "40", "20", "1234", "2"}, vbCr), Enc)
        LoadData2()
        Assert.Equal({1, 30, 10, 3000, 6}, {CosLm, LgLmt, GfMin, Canbas, Fld})
        File.WriteAllText(Stf1, Join({"5", "40", "20", "1000", "2"}, vbCr), Enc)
        LoadData2()
        ' With Canbas 1000 every value is taken, Fld included.
        Assert.Equal({5, 40, 20, 1000, 2}, {CosLm, LgLmt, GfMin, Canbas, Fld})
    End Sub

End Class
