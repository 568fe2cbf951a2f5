''' <summary>
''' One test a job, each through Form1's own menu commands and events.
''' </summary>
Public Class JobTests

    ''' <summary>
    ''' Expected clipboard text for the table under filter 1: the six texts of Hyou in reading
    ''' order, with cells joined by vbTab, the two rows by vbCrLf, and nothing after the last row.
    ''' </summary>
    ReadOnly Hyo As String = "品名" & vbTab & "数量" & vbTab & "単価" & vbCrLf & "りんご" & vbTab & "3" & vbTab & "120"

    <Fact>
    Sub Start_ShowsTitleZoomAndFilter()
        Using F = Kidou()
            Assert.Equal("DfClipView Ver1.1.0 （試用制限あり）", F.Text)
            Assert.Equal("拡大率:100.0 %", F.ToolStripStatusLabel3.Text)
            Assert.Equal("フィルタ種別:フィルタなし", F.ToolStripStatusLabel6.Text)
            ' With no drawing read yet, text extraction starts disabled.
            Assert.False(F.テキストの取り出しToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Sub Drop_OpensDxfAndIgnoresOtherFiles()
        Using F = Kidou()
            ' Path.ChangeExtension only builds a .txt path and writes no file there; dropping that
            ' path must leave the picture empty.
            Dim Txt As String = Path.ChangeExtension(Dxf(Hyou()), ".txt")
            Otosu(F, Txt)
            Assert.Null(F.PictureBox1.Image)
            Dim P As String = Dxf(Hyou())
            Otosu(F, P)
            Assert.Equal(Path.GetFileName(P), F.Text)
            ' Hyou has six texts, three horizontal lines and four vertical lines, so TexM, LineXM
            ' and LineYM hold 6, 3 and 4 entries.
            Assert.Equal({6, 3, 4}, {TexM.Count, LineXM.Count, LineYM.Count})
            ' The image is one pixel wider than Canbas, as the later test also shows with Canbas
            ' 1000 and width 1001.
            Assert.Equal(3001, F.PictureBox1.Image.Width)
            Assert.True(F.テキストの取り出しToolStripMenuItem.Enabled And F.データ確認ToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Sub CopyText_TableFilterGivesCellsByTabAndRowsByCrLf()
        Using F = HyouKidou()
            F.F1.PerformClick()
            ' In trial mode one extraction copies Hyo and then shows the 使用制限 box, which Kakunin
            ' closes and reports by its caption.
            Dim Msg = Kakunin(Sub() F.テキストの取り出しToolStripMenuItem.PerformClick())
            Assert.Equal(Hyo, Clipboard.GetText)
            Assert.Equal({"使用制限"}, Msg)
            ' After that single copy, extraction, the edit window command and ToolStripMenuItem4
            ' are switched off, and the redraw below does not switch the first two back on.
            Assert.False(F.テキストの取り出しToolStripMenuItem.Enabled Or F.KopiToolStripMenuItem.Enabled Or F.ToolStripMenuItem4.Enabled)
            F.ToolStripMenuItem1.PerformClick()
            Assert.False(F.テキストの取り出しToolStripMenuItem.Enabled Or F.KopiToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Sub EditWindow_ShowsResultChangesFilterAndCopies()
        Using F = HyouKidou()
            F.F1.PerformClick()
            Dim Shown As String = "", Other As String = ""
            ' Inside the edit window, Shown is the text under filter 1 and Other is the text after
            ' ComboBox1 picks preset 2; the box is then overwritten, so Button2 copies what the
            ' user typed rather than SortRu's result.
            Dim Msg = Kakunin(Sub() F.KopiToolStripMenuItem.PerformClick(),
                              Sub(Fm)
                                  If TypeOf Fm Is TextDrow Then
                                      With CType(Fm, TextDrow)
                                          Shown = .TextBox1.Text
                                          .ComboBox1.SelectedIndex = 2
                                          Other = .TextBox1.Text
                                          .TextBox1.Text = "編集済み"
                                          .Button2.PerformClick()
                                      End With
                                  End If
                              End Sub)
            Assert.Equal(Hyo, Shown)
            ' Preset 2 puts every cell on its own line, so its text equals Hyo with each tab
            ' turned into vbCrLf.
            Assert.Equal(Hyo.Replace(vbTab, vbCrLf), Other)
            Assert.Equal("編集済み", Clipboard.GetText)
            ' The edit window's caption names the selection box that Sentaku set, -10,210 to
            ' 310,-10, and 使用制限 follows once the window closes.
            Assert.Equal({"X:-10,Y:210～X:310,Y:-10 の文字列", "使用制限"}, Msg)
            ' Picking preset 2 in the edit window set Fld, and after the window closes the main
            ' window shows that choice in its menu and status bar.
            Assert.True(F.F2.Checked And Not F.F1.Checked)
            Assert.Equal("フィルタ種別:表→リスト", F.ToolStripStatusLabel6.Text)
            Assert.False(F.KopiToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Sub FilterMenu_ChoosesTheFilter()
        Using F = Kidou()
            F.F3.PerformClick()
            Assert.Equal(3, Fld)
            Assert.Equal("フィルタ種別:縦リスト", F.ToolStripStatusLabel6.Text)
            ' Among the filter menu's items, only F3 is checked.
            Assert.Equal({F.F3}, F.ToolStripMenuItem2.DropDownItems.Cast(Of ToolStripMenuItem).Where(Function(M) M.Checked))
        End Using
    End Sub

    <Fact>
    Sub FilterSettings_EditedPresetShowsInMenuAndCopyAndIsNotSavedInTrial()
        Using F = HyouKidou()
            ' In FilterSet, preset 5 is renamed and set to mode 2, with / in TextBox5 and <LF> in
            ' TextBox6, which Fugou stores wrapped in ChrW(2); then 保存 is pressed.
            Dim Msg = Kakunin(Sub() F.ToolStripMenuItem3.PerformClick(),
                              Sub(Fm)
                                  If TypeOf Fm Is FilterSet Then
                                      With CType(Fm, FilterSet)
                                          .ComboBox1.SelectedIndex = 5
                                          .TextBox1.Text = "行ごと"
                                          .ComboBox2.SelectedIndex = 2
                                          .TextBox5.Text = "/"
                                          .TextBox6.Text = "<LF>"
                                          .Button1.PerformClick()
                                      End With
                                  End If
                              End Sub)
            ' フィルタ設定 is the dialog's caption, and おことわり is the refusal to write in trial mode, so
            ' Stf2 stays absent.
            Assert.Equal({"フィルタ設定", "おことわり"}, Msg)
            Assert.False(File.Exists(Stf2))
            ' The new name reaches the main menu even though nothing was saved, because Kakikomi
            ' wrote it into Flv.
            Assert.Equal("行ごと", F.F5.Text)
            F.F5.PerformClick()
            Kakunin(Sub() F.テキストの取り出しToolStripMenuItem.PerformClick())
            ' Under the edited preset, the cells of a row are joined by / and the rows by a bare
            ' vbLf.
            Assert.Equal("品名/数量/単価" & vbLf & "りんご/3/120", Clipboard.GetText)
        End Using
    End Sub

    <Fact>
    Sub Settings_CanbasSizesThePictureAndGfMinMergesCloseLines()
        ' A second line 15 above the bottom one makes an extra, empty row unless merged.
        Using F = HyouKidou(0, "LINE", 8, "WAKU", 10, 100, 20, 115, 11, 400, 21, 115)
            F.F1.PerformClick()
            Kakunin(Sub() F.テキストの取り出しToolStripMenuItem.PerformClick())
            ' Before GfMin is raised, the line at Y 115 sits 15 above the bottom line and adds a
            ' row of three empty cells: vbCrLf and then two tabs.
            Assert.Equal(Hyo & vbCrLf & vbTab & vbTab, Clipboard.GetText)
            Kakunin(Sub() F.設定ToolStripMenuItem.PerformClick(),
                    Sub(Fm)
                        If TypeOf Fm Is Setting Then
                            With CType(Fm, Setting)
                                .ComboBox1.SelectedItem = "1000"
                                ' GfMin 20 is wider than the 15-unit gap, so after the redraw the
                                ' two lines count as one and the empty row disappears.
                                .NumericUpDown3.Value = 20
                                .Button1.PerformClick()
                            End With
                        End If
                    End Sub)
            Assert.Equal({1000, 20}, {Canbas, GfMin})
            F.ToolStripMenuItem1.PerformClick()
            ' The new Canbas applies only from the redraw, which gives an image 1001 wide.
            Assert.Equal(1001, F.PictureBox1.Image.Width)
            Assert.Equal(Hyo, String.Join(vbCrLf, SortRu()))
        End Using
    End Sub

    <Fact>
    Sub Layers_UncheckedLayerIsLeftOutOnRedraw()
        Using F = HyouKidou()
            Kakunin(Sub() F.レイヤー表示設定ToolStripMenuItem.PerformClick(),
                    Sub(Fm)
                        ' Unchecking MOJI in the Layer dialog adds that layer to NoLayer.
                        If TypeOf Fm Is Layer Then CType(Fm, Layer).ListView1.Items.Cast(Of ListViewItem).First(Function(I) I.Text = "MOJI").Checked = False
                    End Sub)
            Assert.Equal({"MOJI"}, NoLayer.Cast(Of String))
            ' The next read drops every text on MOJI, while the three horizontal lines on WAKU
            ' remain.
            Assert.Equal({0, 3}, {TexM.Count, LineXM.Count})
            ' AcLayer still lists both layers, in the order they first appear in the file.
            Assert.Equal({"WAKU", "MOJI"}, AcLayer.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Sub DataCheck_ListsLinesTextsAndEntitiesNotTaken()
        ' A circle at 0,0 with radius 5 is not an entity that ReadDxf takes, so it turns up in the
        ' third list.
        Using F = HyouKidou(0, "CIRCLE", 8, "WAKU", 10, 0, 20, 0, 40, 5)
            Dim Rows As New List(Of String)
            Dim Lv As Action(Of Form) = Sub(Fm) Rows.Add(String.Join(",", CType(Fm, ObjectMonitor).ListView1.Items.Cast(Of ListViewItem).Select(Function(I) I.Text & ":" & I.SubItems(1).Text)))
            Kakunin(Sub() F.ラインデータToolStripMenuItem.PerformClick(), Lv)
            Kakunin(Sub() F.テキストデータToolStripMenuItem.PerformClick(), Lv)
            Kakunin(Sub() F.処理されていないオブジェクトToolStripMenuItem.PerformClick(), Lv)
            ' Line rows carry their position after the shift: horizontal lines at Y 0, 100 and
            ' 200, and vertical lines at X 0 to 300.
            Assert.Equal("横線(LINE):0,横線(LINE):100,横線(LINE):200,縦線(LINE):0,縦線(LINE):100,縦線(LINE):200,縦線(LINE):300", Rows(0))
            ' Text rows carry the centre X: 品名 starts at X 10 after the shift and shows 30, while
            ' the half-width 3 starts at 110 and shows 115.
            Assert.Equal("品名:30,数量:130,単価:230,りんご:40,3:115,120:225", Rows(1))
            ' The figure is the 1-based line of CIRCLE in the file: 4 header lines, then seven
            ' LINEs and six TEXTs of 12 lines each, then the 0 line before it, so 4 + 84 + 72 + 2
            ' = 162.
            Assert.Equal("CIRCLE:" & 4 + 7 * 12 + 6 * 12 + 2, Rows(2))
        End Using
    End Sub

    <Fact>
    Sub Zoom_FixedPercentSizesThePicture()
        Using F = HyouKidou()
            F.ToolStripMenuItem9.PerformClick()
            Assert.Equal("拡大率:50.0 %", F.ToolStripStatusLabel3.Text)
            ' At 50 % the picture box is 1500 wide, half of the 3000 Canbas.
            Assert.Equal(1500, F.PictureBox1.Width)
        End Using
    End Sub

    <Fact>
    Sub KeepOnTop_TogglesTopMost()
        Using F = Kidou()
            F.ToolStripMenuItem5.PerformClick()
            Assert.True(F.TopMost And F.ToolStripMenuItem5.Checked)
        End Using
    End Sub

    <Fact>
    Sub Closing_RefusesToSaveInTrial()
        Dim F = Kidou()
        ' Closing in trial mode shows おことわり; the settings folder is created, but Stf1 is not
        ' written.
        Assert.Equal({"おことわり"}, Kakunin(Sub() F.Close()))
        Assert.True(Directory.Exists(SfD))
        Assert.False(File.Exists(Stf1))
    End Sub

End Class
