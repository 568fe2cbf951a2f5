' Views a DXF drawing in a scrollable, zoomable picture and lets the user drag a rectangle over it
' to pick out texts and long straight lines. ReadDxf turns the ENTITIES section into segments and
' text records, shifts the drawing so its minimum corner is 0,0, and draws it into the bitmap Ax
' at Xper pixels per drawing unit. It also fills TexM, LineXM, LineYM and NoBlk with vbCr-joined
' strings. The mouse and wheel handlers scale PictureBox1 by Zm and map pixels back to drawing
' units through RdX2 and RdY2, keeping the selection in SxM, SyM, ExM and EyM. GetLineText then
' filters the records into TexM2, LineXM2 and LineYM2 for the copy commands, and when Vk is not
' "o" one copy locks copying and loading. Option Compare Text makes string tests here ignore case,
' including the extension check and the entity names in Select Case.
Option Compare Text

Public Class Form1
    ''' <summary>
    ''' Path of the last loaded file: the redraw and layer commands re-read it, and the open dialog
    ''' preselects it.
    ''' </summary>
    Dim NowFile As String                                   'ファイル名
    ''' <summary>
    ''' Bitmap at 100 % scale that ReadDxf draws into and hands to PictureBox1; the previous one is
    ''' disposed on each load.
    ''' </summary>
    Dim Ax As Bitmap                                        '表示用
    ''' <summary>
    ''' Scale of PictureBox1 against Ax; pixel positions are divided by it before RdX2 and RdY2.
    ''' </summary>
    Dim Zm As Single                                        'ズーム率
    ''' <summary>
    ''' Every line of the loaded file, read by ReadDxf as group code and value pairs starting at
    ''' index 0.
    ''' </summary>
    Dim Mj As String()                                      '一次元データ
    ''' <summary>
    ''' Bitmap size in pixels at 100 %; every zoomed size is derived from these.
    ''' </summary>
    Dim HyWidth As Integer
    Dim HyHeight As Integer
    ''' <summary>
    ''' Pixels per drawing unit; ReadDxf sets Yper equal to it so the drawing is not stretched.
    ''' </summary>
    Dim Xper As Single
    Dim Yper As Single
    ''' <summary>
    ''' Selection in shifted drawing units as GetLineText expects it: left and right X, top (larger)
    ''' and bottom Y.
    ''' </summary>
    Dim SxM As Integer                                      '文字リストボックス用範囲指定（XS)
    Dim SyM As Integer                                      '文字リストボックス用範囲指定（YS)
    Dim ExM As Integer                                      '文字リストボックス用範囲指定（X2)
    Dim EyM As Integer                                      '文字リストボックス用範囲指定（Y2)
    ''' <summary>
    ''' The nine filter menu items F0 to F8, indexed so Flm(Fld) is the checked one and Flm(ch)
    ''' takes its caption from field 7 of Flv(ch).
    ''' </summary>
    Dim Flm(8) As ToolStripMenuItem

    ''' <summary>
    ''' Turns degrees into radians in Jyusin; 90 gives about 1.5708.
    ''' </summary>
    Const Pit As Single = 0.017453292F                      'パイ/180

    ''' <summary>
    ''' SaveData2 runs on every close, whatever the close reason.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        'ダンプ／設定項目の保存
        SaveData2()

    End Sub

    ''' <summary>
    ''' Order matters here: Flm is filled before Flm(Fld) and the caption loop use it, and LoadData,
    ''' LoadData2 and CheckKey run before Fld, Vk and Flv are read. Commands that need a drawing
    ''' stay off until ReadDxf turns them on.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ChVal() As String

        '変数の初期化、設定値の読込
        NoLayer = New ArrayList
        ' Zm is a plain factor where 1 means 100 %, not a percentage; ZoomTo converts from percent.
        Zm = 1
        Flm(0) = F0 : Flm(1) = F1 : Flm(2) = F2 : Flm(3) = F3 : Flm(4) = F4 : Flm(5) = F5 : Flm(6) = F6 : Flm(7) = F7 : Flm(8) = F8
        LoadData()
        LoadData2()
        CheckKey()
        Flm(Fld).Checked = True

        '初期設定
        Panel1.ContextMenuStrip = ContextMenuStrip1
        テキストの取り出しToolStripMenuItem.Enabled = False
        KopiToolStripMenuItem.Enabled = False
        ToolStripMenuItem1.Enabled = False
        レイヤー表示設定ToolStripMenuItem.Enabled = False
        データ確認ToolStripMenuItem.Enabled = False
        ToolStripMenuItem6.Enabled = False
        Me.Text = "DfClipView Ver" & Ver
        If Vk <> "o" Then
            Me.Text = Me.Text & " （試用制限あり）"
        End If

        For ch = 0 To 8
            ' Each Flv entry must split into at least eight tab-separated fields, because field 7
            ' is read as the caption; a shorter entry throws here.
            ChVal = Flv(ch).Split(vbTab)
            Flm(ch).Text = ChVal(7)
        Next

        ToolStripStatusLabel3.Text = "拡大率:" & Format(Zm * 100, "##0.0") & " %"
        ToolStripStatusLabel6.Text = "フィルタ種別:" & Flm(Fld).Text

        '座標データ（検索用)初期化
        LineXM2 = New ArrayList
        ' The selection lists exist before any copy command runs; TexM and the line lists
        ' themselves are created by ReadDxf.
        LineYM2 = New ArrayList
        NoBlk = New ArrayList
        TexM2 = New ArrayList

    End Sub

    ''' <summary>
    ''' Keeps Panel1 filling the form less a fixed margin, so its scrollbars follow the window size.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        'ドロップされた瞬間にパネルの大きさを変更する
        Panel1.Width = Me.Width - 8
        Panel1.Height = Me.Height - 50

    End Sub

    Private Sub Panel1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragDrop

        'ドロップされたファイル名を取得する
        Dim FileNames = e.Data.GetData(DataFormats.FileDrop)
        ' Only the first dropped file is used.
        Dim FileName As String = FileNames(0)

        '拡張子がdxf以外は反応しない
        If System.IO.Path.GetExtension(FileName) <> ".dxf" Then
            Exit Sub
        End If

        'ファイル名の変更
        Me.Text = System.IO.Path.GetFileName(FileName)
        NowFile = FileName

        'dxfファイルの読込
        ReadDxf(FileName)

    End Sub

    Private Sub Panel1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragEnter

        'ファイルがドラッグされている場合、訂正する
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Unless the effect is set to Copy it stays None, and DragDrop is not raised.
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    ''' <summary>
    ''' Handles the form's wheel event. Without a modifier key the wheel does nothing: Ctrl zooms,
    ''' Shift scrolls sideways and Alt scrolls vertically. Any exception is swallowed.
    ''' </summary>
    Private Sub Panel1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel

        'ズーム＆スクロール
        Dim XS As Single                                    '動かす方向
        Dim X As Single                                     'スクロールバーのＸ値
        Dim Y As Single                                     'スクロールバーのＹ値
        Dim DXWd As Integer
        Dim DYHe As Integer
        Dim Zms As Single
        Try

            '画像が読み込まれていない場合終了
            If PictureBox1.Image Is Nothing Then
                Exit Sub
            End If

            XS = e.Delta
            ' AutoScrollPosition reads back as negative offsets but is set with positive ones,
            ' hence the negation.
            X = 0 - Panel1.AutoScrollPosition.X
            Y = 0 - Panel1.AutoScrollPosition.Y

            ' For Ctrl, the scroll is turned into a fraction of the picture size so the same part
            ' of the drawing stays in view after resizing; a scroll of 500 on a 2000 px picture is
            ' 0.25.
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                'Ctrlキーが押された時  拡大・縮小を行う

                '現在のスクロールバーのパーセンテージ
                X = X / PictureBox1.Width
                Y = Y / PictureBox1.Height

                'かけ算をする倍率
                If XS < 0 Then
                    Zms = Zm - 0.05
                Else
                    Zms = Zm + 0.05
                End If
                ' Each notch moves the factor by 0.05, whatever the size of Delta, and the result
                ' is held within 0.1 to 5; 1.00 becomes 1.05 on a forward notch.
                If Zms < 0.1 Then
                    Zms = 0.1
                End If
                If Zms > 5 Then
                    Zms = 5
                End If

                ' With HyWidth 2001 at 1.05 this gives about 2101. If either side would pass 10000
                ' pixels the zoom is refused and Zm keeps its old value.
                DXWd = HyWidth * Zms                        'PictureBox1のＷｉｄｔｈ
                DYHe = HyHeight * Zms                       'PictureBox1のＨｅｉｇｈｔ

                '大きくし過ぎない
                If DXWd > 10000 OrElse DYHe > 10000 Then
                    Exit Sub
                End If

                'ズーム
                With PictureBox1
                    .Width = DXWd
                    .Height = DYHe
                End With
                ' The stored fractions are applied to the new size, so 0.25 of 2101 scrolls to
                ' about 525.
                Panel1.AutoScrollPosition = New Point(PictureBox1.Width * X, PictureBox1.Height * Y)

                Zm = Zms
                ToolStripStatusLabel3.Text = "拡大率:" & Format(Zm * 100, "##0.0") & " %"

            ElseIf (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
                'Shiftキーが押された時 横スクロール
                X = X + XS
                ' A positive Delta moves the view right here; in the Alt branch it moves the view
                ' up.
                Panel1.AutoScrollPosition = New Point(X, Y)

            ElseIf (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then
                'altキーが押された時 縦スクロール
                Y = Y - XS
                Panel1.AutoScrollPosition = New Point(X, Y)

            End If

        Catch et As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets an absolute zoom given in percent, so 50 halves the 100 % size. Unlike the wheel, it
    ''' leaves the scroll position alone and has no 0.1 to 5 clamp, but it has the same 10000-pixel
    ''' refusal.
    ''' </summary>
    Private Sub ZoomTo(ByVal Zms As Single)
        Dim DXWd As Integer
        Dim DYHe As Integer

        'ズーム＆スクロール
        Try

            '画像が読み込まれていない場合終了
            If PictureBox1.Image Is Nothing Then
                Exit Sub
            End If

            ' With HyWidth 1001 at 25, 1001 * 25 / 100 = 250.25 is stored as 250.
            DXWd = HyWidth * Zms / 100
            DYHe = HyHeight * Zms / 100

            '大きくし過ぎない
            If DXWd > 10000 OrElse DYHe > 10000 Then
                Exit Sub
            End If

            'ズーム
            With PictureBox1
                .Width = DXWd
                .Height = DYHe
            End With

            Zm = Zms / 100
            ToolStripStatusLabel3.Text = "拡大率:" & Format(Zm * 100, "##0.0") & " %"

        Catch et As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Last selection box in PictureBox1 client pixels, as left, top, width and height.
    ''' </summary>
    Dim Sl(3) As Integer
    ''' <summary>
    ''' Set once a drag has made at least one pass, so MouseMove redraws the box.
    ''' </summary>
    Dim Slf As Boolean

    ''' <summary>
    ''' The middle button centres the view on the clicked point. The left button runs a polling loop
    ''' until release, which draws the selection box, scrolls when the cursor leaves the panel and
    ''' keeps SxM, SyM, ExM and EyM current. The loop reads Cursor.Position rather than mouse events
    ''' and relies on Application.DoEvents to let painting and scrolling happen.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown

        'キーボード取得時に２度取得がおきる
        '範囲指定テキスト抽出

        Dim PanelY As Integer
        Dim PanelX As Integer
        Dim GaX As Integer
        Dim GaY As Integer
        Dim X1 As Integer
        Dim X2 As Integer
        Dim Y1 As Integer
        Dim Y2 As Integer

        'ズームボタンで移動
        'スクロールbarのどの部分にマウスがあるかを表す(ZmX)
        If (Control.MouseButtons And MouseButtons.Middle) = MouseButtons.Middle Then
            With Panel1
                GaX = .PointToClient(Cursor.Position).X
                GaY = .PointToClient(Cursor.Position).Y
                ' New scroll is the current scroll plus the cursor offset minus half the panel:
                ' with a panel 800 wide, the cursor at 600 and scroll 100, that is 100 + 600 − 400
                ' = 300.
                X1 = .Width / 2
                Y1 = .Height / 2
                X2 = 0 - .AutoScrollPosition.X + GaX - X1
                Y2 = 0 - .AutoScrollPosition.Y + GaY - Y1
                .AutoScrollPosition = New Point(X2, Y2)
            End With
            Exit Sub
        End If

        '右クリックは無視
        If (Control.MouseButtons And MouseButtons.Left) <> MouseButtons.Left Then
            Exit Sub
        End If

        '初期位置
        GaX = PictureBox1.PointToClient(Cursor.Position).X
        GaY = PictureBox1.PointToClient(Cursor.Position).Y

        ' GaX and GaY are the drag start in picture pixels at the current zoom, and they stay
        ' fixed for the whole drag.
        With PictureBox1.CreateGraphics()

            Dim myPen As New Pen(Color.Red, 2)              'ペンを生成
            myPen.DashStyle = Drawing2D.DashStyle.Solid     '実線

            Do While (Control.MouseButtons And MouseButtons.Left) = MouseButtons.Left   '押している間

                'スクロールbarのどの部分にマウスがあるかを表す
                X1 = PictureBox1.PointToClient(Cursor.Position).X
                Y1 = PictureBox1.PointToClient(Cursor.Position).Y

                X2 = 0 - Panel1.AutoScrollPosition.X
                Y2 = 0 - Panel1.AutoScrollPosition.Y

                'Panel1領域外でマウスボタンを離していると、スクロールするコード
                PanelX = Panel1.PointToClient(Cursor.Position).X
                PanelY = Panel1.PointToClient(Cursor.Position).Y
                ' Outside the panel the view scrolls by the distance outside on each pass: 30 px
                ' left of the panel takes 30 off the X scroll.
                If PanelX < 0 Then
                    X2 = X2 + PanelX
                End If
                If PanelY < 0 Then
                    Y2 = Y2 + PanelY
                End If
                PanelX = PanelX - Panel1.Width
                PanelY = PanelY - Panel1.Height
                If PanelX > 0 Then
                    X2 = X2 + PanelX
                End If
                If PanelY > 0 Then
                    Y2 = Y2 + PanelY
                End If

                Panel1.AutoScrollPosition = New Point(X2, Y2)
                Application.DoEvents()                      'マウスイベントの処理を待機

                ' Both corners are normalised, so a drag in any direction gives SxM ≤ ExM. The
                ' smaller pixel Y goes to SyM, which RdY2 turns into the larger drawing Y, so SyM
                ' is the top edge.
                SxM = IIf(GaX < X1, RdX2(GaX / Zm), RdX2(X1 / Zm))
                SyM = IIf(GaY < Y1, RdY2(GaY / Zm), RdY2(Y1 / Zm))
                ExM = IIf(GaX > X1, RdX2(GaX / Zm), RdX2(X1 / Zm))
                EyM = IIf(GaY > Y1, RdY2(GaY / Zm), RdY2(Y1 / Zm))

                ' The same normalisation in screen pixels, for the red box.
                Sl(0) = IIf(GaX < X1, GaX, X1)                        '開始位置 X座標
                Sl(1) = IIf(GaY < Y1, GaY, Y1)                       '開始位置 y座標
                Sl(2) = Math.Abs((X1 - GaX))                  '幅
                Sl(3) = Math.Abs((Y1 - GaY))                 '高さ
                ' Refresh wipes the previous box before the new one is drawn, because drawing
                ' through CreateGraphics is not kept by the control.
                PictureBox1.Refresh()
                .DrawRectangle(myPen, Sl(0), Sl(1), Sl(2), Sl(3))

                'tooltip
                ToolTip1.SetToolTip(Me.PictureBox1, "選択範囲 X:" & Format(SxM, "####0") & " Y:" & Format(SyM, "####0") & " - X:" & Format(ExM, "####0") & " Y:" & Format(EyM, "####0"))
                ToolTip1.Active = True

                Slf = True
            Loop

            myPen.Dispose()
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Shows the cursor position in shifted drawing units (minimum corner 0,0, Y up), not the raw
    ''' DXF values. While Slf is set the box is redrawn on every move, because any repaint clears
    ''' it.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove

        ToolStripStatusLabel1.Text = "横位置:" & Format(RdX2(e.X / Zm), "####0")
        ToolStripStatusLabel2.Text = "縦位置:" & Format(RdY2(e.Y / Zm), "####0")

        If Slf = True Then
            With PictureBox1.CreateGraphics()
                Dim myPen As New Pen(Color.Red, 2)              'ペンを生成
                myPen.DashStyle = Drawing2D.DashStyle.Solid     '実線
                .DrawRectangle(myPen, Sl(0), Sl(1), Sl(2), Sl(3))
                myPen.Dispose()
                .Dispose()
            End With
        End If

    End Sub

    'ＤＸＦデータのスクリーン座標化　-Zm乗の方も用意
    Private Function RdX(ByVal DataI As String) As Single
        ' Maps a drawing X to 100 % pixels, so X 50 with Xper 2 gives 100. The Single overloads
        ' return Integer, so ReadDxf's calls round to whole pixels.
        Return Val(DataI) * Xper
    End Function
    Private Function RdX(ByVal DataI As Single) As Integer
        Return DataI * Xper
    End Function
    ''' <summary>
    ''' Y is flipped against WiHeight because drawing Y grows upward and pixel Y grows downward:
    ''' with WiHeight 500 and Yper 2, Y 400 gives (500 − 400) × 2 = 200.
    ''' </summary>
    Private Function RdY(ByVal DataI As String) As Single
        Return (WiHeight - Val(DataI)) * Yper
    End Function
    Private Function RdY(ByVal DataI As Single) As Integer
        Return (WiHeight - Val(DataI)) * Yper
    End Function
    'スクリーン座標化をＤＸＦデータ形式に-Zm乗の方も用意。
    Private Function RdX2(ByVal DataI As Integer) As Single
        ' Inverse of RdX and RdY on 100 % pixels: with Xper 2 and WiHeight 500, pixel (100, 200)
        ' gives X 50 and Y 500 − 100 = 400. The Integer parameter rounds the Single that callers
        ' pass after dividing by Zm.
        Return DataI / Xper
    End Function
    Private Function RdY2(ByVal DataI As Integer) As Single
        Return WiHeight - DataI / Yper
    End Function

    'Radial方向のデータを使う(線種）
    Private Function Rad(ByVal Lg As Single, ByVal St As Single) As Boolean
        ' Returns True when atan(Lg/St) in degrees is at most CosLm. ReadDxf passes (dy, dx) to
        ' test for horizontal and (dx, dy) for vertical; dy 1 and dx 10 give about 5.7 degrees,
        ' which counts as horizontal if CosLm is 10. Dividing by 3.14 gives about 0.05 % more than
        ' true degrees. With St zero the ratio is infinite and the angle about 90.
        Dim RadAn As Single
        RadAn = Math.Atan(Lg / St)
        RadAn = RadAn / 3.14 * 180
        If CosLm < RadAn Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Copies the selection's text to the clipboard. GetLineText refreshes the selected-record
    ''' lists, SortRu turns them into a string, and an empty result copies nothing. The trial lock
    ''' also turns off file loading (ToolStripMenuItem4) and dropping, and ReadDxf ties the copy
    ''' items to ToolStripMenuItem4, so they stay off after a redraw.
    ''' </summary>
    Private Sub テキストの取り出しToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles テキストの取り出しToolStripMenuItem.Click

        '文字コピー　範囲指定でのコピーができるようにする

        Dim Ret As String

        'コピーする範囲が違っている場合配列は再構成される
        Call GetLineText()
        Ret = SortRu()
        If Ret = "" Then
            Exit Sub
        End If

        'クリップボードに書き込む
        Clipboard.SetText(Ret)

        '試用制限
        If Vk <> "o" Then
            KopiToolStripMenuItem.Enabled = False
            テキストの取り出しToolStripMenuItem.Enabled = False
            ToolStripMenuItem4.Enabled = False
            Panel1.AllowDrop = False
            MsgBox("試用版はコピーコマンドが一度しか試用できません" & vbLf & "再度使用する際はアプリケーションを再起動する必要があります。", vbInformation, "使用制限")
        End If

    End Sub

    ''' <summary>
    ''' Opens the TextDrow dialog on the current selection, titled with its corners. After it
    ''' closes, the filter menu checks, captions and status text are re-read from Fld and Flv, and
    ''' then the same one-time trial lock is applied.
    ''' </summary>
    Private Sub KopiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopiToolStripMenuItem.Click

        'テキストボックスのコピー（Kopi = Copy）

        Dim ChVal() As String
        Dim TextDrow As New TextDrow

        Call GetLineText()

        TextDrow.Text = "X:" & SxM.ToString & ",Y:" & SyM.ToString & "～X:" & ExM.ToString & ",Y:" & EyM.ToString & " の文字列"

        TextDrow.ShowDialog()

        'フィルタ名のコピー
        For ch = 0 To 8
            Flm(ch).Checked = False
        Next
        Flm(Fld).Checked = True
        ToolStripStatusLabel6.Text = "フィルタ種別:" & Flm(Fld).Text
        For ch = 0 To 8
            ChVal = Flv(ch).Split(vbTab)
            Flm(ch).Text = ChVal(7)
        Next

        '試用制限
        If Vk <> "o" Then
            KopiToolStripMenuItem.Enabled = False
            テキストの取り出しToolStripMenuItem.Enabled = False
            ToolStripMenuItem4.Enabled = False
            Panel1.AllowDrop = False
            MsgBox("試用版はコピーコマンドが一度しか試用できません" & vbLf & "再度使用する際はアプリケーションを再起動する必要があります。", vbInformation, "使用制限")
        End If

    End Sub

    'マウスによる文字列取得
    Private Sub GetLineText()
        Dim ChVal() As String
        Dim Ck As Long

        ' Returns early, keeping the previous TexM2, LineXM2 and LineYM2, when no texts were read
        ' or the selection has no width or height. A valid selection needs ExM > SxM and SyM >
        ' EyM, since SyM is the top.
        If TexM.Count = 0 Then
            Exit Sub
        End If

        '逆の場合は例外処理
        If (ExM - SxM) <= 0 Then
            Exit Sub
        End If
        If (SyM - EyM) <= 0 Then
            Exit Sub
        End If

        'クリア
        TexM2 = New ArrayList
        LineXM2 = New ArrayList
        LineYM2 = New ArrayList

        '文字列
        For Ck = 0 To TexM.Count - 1
            ' Fields 3 and 5 of a text record are the text centre from Jyusin; a text is taken
            ' only when that centre lies inside the box.
            ChVal = TexM(Ck).Split(vbCr)
            If Val(ChVal(3)) >= SxM AndAlso Val(ChVal(3)) <= ExM AndAlso Val(ChVal(5)) <= SyM AndAlso Val(ChVal(5)) >= EyM Then
                TexM2.Add(TexM(Ck))
            End If
        Next

        '横線
        For Ck = 0 To LineXM.Count - 1
            ' For horizontal lines, field 2 is Y and fields 4 and 6 are the X start and end. A
            ' line is taken when its Y is inside the vertical range and its X span overlaps the
            ' selection at all: Xs 0, Xe 100 against SxM 90, ExM 200 is taken.
            ChVal = LineXM(Ck).Split(vbCr)
            If Val(ChVal(2)) <= SyM AndAlso Val(ChVal(2)) >= EyM AndAlso Val(ChVal(6)) >= SxM AndAlso Val(ChVal(4)) <= ExM Then
                LineXM2.Add(LineXM(Ck))
            End If
        Next

        '縦線
        For Ck = 0 To LineYM.Count - 1
            ' Vertical lines mirror this: field 2 is X and fields 4 and 6 the lower and upper Y,
            ' so a line is taken when its Y span overlaps EyM to SyM.
            ChVal = LineYM(Ck).Split(vbCr)
            If Val(ChVal(2)) >= SxM AndAlso Val(ChVal(2)) <= ExM AndAlso Val(ChVal(4)) <= SyM AndAlso Val(ChVal(6)) >= EyM Then
                LineYM2.Add(LineYM(Ck))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Re-reads NowFile from disk, so any change to the file since loading shows up; the item is
    ''' enabled only after a load.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        '再描画
        Call ReadDxf(NowFile)
    End Sub

    Private Sub レイヤー表示設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles レイヤー表示設定ToolStripMenuItem.Click
        ' ReadDxf runs again after the dialog, so the drawing and lists are rebuilt with whatever
        ' NoLayer now holds.
        Dim Layer As New Layer
        Layer.ShowDialog()
        Call ReadDxf(NowFile)
    End Sub

    ''' <summary>
    ''' One handler serves F0 to F8: the index is the item's name with F removed, so F3 gives 3, and
    ''' the names must stay F plus one digit. Exactly one item is left checked and Fld records it.
    ''' </summary>
    Private Sub F1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles F8.Click, F7.Click, F6.Click, F5.Click, F4.Click, F3.Click, F2.Click, F1.Click, F0.Click
        '生成文必要種別のフィルタ設定
        Dim Cm As String
        Dim Num As Integer

        '名称
        Cm = CType(sender, ToolStripMenuItem).Name
        Num = Val(Replace(Cm, "F", ""))
        For ch = 0 To 8
            Flm(ch).Checked = False
        Next
        Flm(Num).Checked = True
        Fld = Num

        ToolStripStatusLabel6.Text = "フィルタ種別:" & Flm(Num).Text

    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click

        'フィルタ設定

        Dim ChVal() As String
        Dim FilterSet As New FilterSet
        ' The main form is hidden while the dialog is open, then the captions are re-read from
        ' field 7 of each Flv entry.
        Me.Visible = False
        FilterSet.ShowDialog()
        Me.Visible = True

        'フィルタ名のコピー
        For ch = 0 To 8
            ChVal = Flv(ch).Split(vbTab)
            Flm(ch).Text = ChVal(7)
        Next

    End Sub

    Private Sub 設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定ToolStripMenuItem.Click
        Dim Setting As New Setting
        Me.Visible = False
        Setting.ShowDialog()
        Me.Visible = True
    End Sub

    '中心座標　線座標　半径　開始　終了　半径割合　固定長　固定幅　固定長　固定幅
    Public Sub Jyusin(ByVal Dat As Single(), ByRef Ret As Single())

        ' Inputs are the insertion point (Dat 0, 1), the alignment point (2, 3, with copies in 11,
        ' 12), rotation in degrees (6), horizontal and vertical justification (7, 8), half width
        ' (9) and height (10). Ret(0) and Ret(1) get the unrotated top-left corner; Ret(2) and
        ' Ret(3) get the box centre, rotated about the insertion point.
        Dim BasX As Single                                  '（仮置き）原点用Xの座標
        Dim BasY As Single                                  '（仮置き）原点用Yの座標
        Dim NawX As Single                                  '中心原点用Xの座標
        Dim NawY As Single                                  '中心原点用Yの座標
        Dim RadR As Single                                  '回転後のR
        Dim RadD As Single                                  '回転後の角度
        Dim RadC As Single                                  '回転後の開始点の角度

        ' Ret is replaced by a new four-element array on every call.
        ReDim Ret(3)

        '平行移動（中心座標）
        BasY = IIf(Dat(1) > Dat(3), Dat(1), Dat(3))
        ' BasY and BasX hold the larger and smaller of the two Y values. An alignment Y (Dat 12)
        ' of zero is taken to mean there is no alignment point.
        BasX = IIf(Dat(1) > Dat(3), Dat(3), Dat(1))

        'Ｙ方向
        Select Case Dat(8)                                  '平行移動（中心座標）符号の設定
            ' For 2 (middle) the point is the mid line, so the top is half a height above it: Y 10
            ' and height 4 give top 12 and centre 10.
            Case 2
                If Dat(12) = 0 Then
                    Ret(1) = BasY + Dat(10) / 2
                    NawY = BasY
                Else
                    Ret(1) = (BasY + BasX) / 2 + Dat(10) / 2
                    NawY = (BasY + BasX) / 2
                End If
            ' For 3 (top) the point is the top, and the centre is half a height below.
            Case 3
                Ret(1) = BasY
                NawY = BasY - Dat(10) / 2
            ' For any other value the top is one height above the point: Y 10 and height 4 give
            ' top 14 and centre 12. With an alignment point present, the smaller Y is used.
            Case Else
                If Dat(12) = 0 Then
                    Ret(1) = BasY + Dat(10)
                    NawY = BasY + Dat(10) / 2
                Else
                    Ret(1) = BasX + Dat(10)
                    NawY = BasX + Dat(10) / 2
                End If
        End Select

        'Ｘ方向 
        BasY = IIf(Dat(0) > Dat(2), Dat(0), Dat(2))
        ' The same pattern for X, using the larger and smaller of Dat(0) and Dat(2); Dat(9) is
        ' half the text width.
        BasX = IIf(Dat(0) > Dat(2), Dat(2), Dat(0))
        Select Case Dat(7)                       '平行移動（線座標）符号の設定
            ' For 2 (right) the point is the right end, so the left edge is one full width back: X
            ' 100 and half width 20 give left 60 and centre 80.
            Case 2
                Ret(0) = BasY - Dat(9) * 2
                NawX = BasY - Dat(9)
            ' For 1 (centre) the text is centred on the alignment X when one is set, otherwise it
            ' starts at the insertion X.
            Case 1
                If Dat(11) = 0 Then
                    Ret(0) = Dat(0)
                    NawX = Dat(0) + Dat(9)
                Else
                    Ret(0) = Dat(2) - Dat(9)
                    NawX = Dat(2)
                End If
            ' Codes 3, 4 and 5 centre the text on the midpoint of the two X values, unless the
            ' smaller one is zero.
            Case 3, 4, 5
                If BasX = 0 Then
                    Ret(0) = BasY + Dat(9)
                    NawX = BasY + Dat(9)
                Else
                    Ret(0) = (BasY + BasX) / 2 - Dat(9)
                    NawX = (BasY + BasX) / 2
                End If
            ' By default the text starts at the nonzero X: X 20 with no alignment point gives left
            ' 20 and centre 20 plus the half width.
            Case Else
                If BasX = 0 Then
                    Ret(0) = BasY
                    NawX = BasY + Dat(9)
                Else
                    Ret(0) = BasX
                    NawX = BasX + Dat(9)
                End If
        End Select


        '原点の設定　　中心座標から、原点座標への座標変換
        If Dat(6) = 0 Then                                 '角度のない場合

            Ret(2) = NawX
            Ret(3) = NawY

        Else                                                        '角度まで含んだ変換

            ' The centre is rotated about the insertion point: its offset is taken as a radius and
            ' an angle, the rotation is added and the result is converted back. Insertion (0,0),
            ' centre (10,0) and rotation 90 give a centre near (0,10).
            BasX = NawX - Dat(0)
            BasY = NawY - Dat(1)
            '角度　原点　中心　半径
            RadR = Math.Sqrt((BasX ^ 2) + (BasY ^ 2))               '半径（中心原点)
            If Dat(6) <> 0 Then
                ' Atan2 keeps the quadrant, so a centre left of the point gives an angle past 90
                ' degrees; both zero give 0.
                RadC = Math.Atan2(BasY, BasX)                       '開始位置の角度（中心原点）
            Else
                RadC = 0
            End If

            '回転後の座標を計算
            RadD = Pit * Dat(6)                             '回転後の座標
            RadD = RadD + RadC
            ' The angle is folded back into 0 to 2π once in each direction; Cos and Sin give the
            ' same point either way.
            RadD = IIf(RadD > 2 * Math.PI, RadD - 2 * Math.PI, RadD)
            RadD = IIf(RadD < 0, RadD + 2 * Math.PI, RadD)
            Ret(2) = Math.Cos(RadD) * RadR + Dat(0)
            Ret(3) = Math.Sin(RadD) * RadR + Dat(1)

        End If

    End Sub

    ''' <summary>
    ''' Reads the ENTITIES section of a DXF file into TexM, LineXM, LineYM and NoBlk, with the
    ''' drawing shifted so that its lowest X and Y are 0, and draws it into Ax. Entities on a layer
    ''' in NoLayer are left out, but every layer still goes into AcLayer.
    ''' </summary>
    Private Sub ReadDxf(ByVal FileName As String)
        Dim Ent As New List(Of List(Of String))             'オブジェクト（名称、行番号、グループコードと値）
        Dim Ob As List(Of String) = Nothing
        Dim Sec As String = ""                              '読込中のセクション
        Dim Seg As New List(Of Object())                    '線分（名称、X1、Y1、X2、Y2）
        Dim Tex As New List(Of Object())                    '文字（オブジェクト、文字列、Jyusin用データ、11/21の有無）
        Dim Pl As List(Of Single) = Nothing                 'POLYLINEの頂点
        Dim PlC As Boolean                                  'POLYLINEが閉じているか
        Dim Pt As List(Of Single)
        Dim Ly As String
        Dim St As String
        Dim Dat() As Single
        Dim Ret() As Single = Nothing
        Dim At As Integer
        ' The extents start inverted so the first value seen replaces them; if nothing sets them,
        ' MnX stays above MxX, which is tested further down.
        Dim MnX As Single = Single.MaxValue, MnY As Single = Single.MaxValue
        Dim MxX As Single = Single.MinValue, MxY As Single = Single.MinValue

        ' Read with Enc, the same encoding that sizes text widths below.
        Mj = System.IO.File.ReadAllLines(FileName, Enc)
        AcLayer = New ArrayList
        NoBlk = New ArrayList
        TexM = New ArrayList
        LineXM = New ArrayList
        LineYM = New ArrayList

        'グループコードと値の組をENTITIESセクションのオブジェクトごとにまとめる
        For i As Integer = 0 To Mj.Length - 2 Step 2
            If Trim(Mj(i)) = "0" Then
                Ob = New List(Of String) From {Trim(Mj(i + 1)), (i + 2).ToString}
                ' ENDSEC clears Sec before the add check, so it never reaches Ent. A SECTION's own
                ' 0 line comes while Sec is empty, so it is skipped too, and its 2 pair then names
                ' the section.
                If Ob(0) = "ENDSEC" Then Sec = ""
                If Sec = "ENTITIES" Then Ent.Add(Ob)
            ElseIf Ob Is Nothing Then
                '最初のグループコード0より前は読み飛ばす
            ElseIf Trim(Mj(i)) = "2" AndAlso Ob(0) = "SECTION" Then
                Sec = Trim(Mj(i + 1))
            Else
                Ob.Add(Trim(Mj(i)))
                Ob.Add(Mj(i + 1))
            End If
        Next

        ' Every entity's layer is added to AcLayer first, even when that layer is hidden.
        For Each Ob In Ent
            Ly = Gv(Ob, "8")
            If AcLayer.Contains(Ly) = False Then AcLayer.Add(Ly)
            Select Case Ob(0)
                ' VERTEX and SEQEND are handled before the layer test because they belong to the
                ' preceding POLYLINE. Pl is Nothing when that POLYLINE was hidden, so its vertices
                ' are dropped with it.
                Case "VERTEX"
                    If Pl IsNot Nothing Then Pl.AddRange({Val(Gv(Ob, "10")), Val(Gv(Ob, "20"))})
                Case "SEQEND"
                    If Pl IsNot Nothing Then Rensen(Seg, "POLYLINE", Pl, PlC)
                    Pl = Nothing
                Case Else
                    If NoLayer.Contains(Ly) Then Continue For
                    Select Case Ob(0)
                        Case "LINE"
                            Seg.Add({"LINE", Val(Gv(Ob, "10")), Val(Gv(Ob, "20")), Val(Gv(Ob, "11")), Val(Gv(Ob, "21"))})
                        Case "LWPOLYLINE"
                            Pt = New List(Of Single)
                            ' The 10 and 20 values are collected in file order, giving X, Y pairs
                            ' for Rensen; bit 1 of group 70 marks a closed outline.
                            For k As Integer = 2 To Ob.Count - 2 Step 2
                                If Ob(k) = "10" Or Ob(k) = "20" Then Pt.Add(Val(Ob(k + 1)))
                            Next
                            Rensen(Seg, "LWPOLYLINE", Pt, (Val(Gv(Ob, "70")) And 1) = 1)
                        Case "POLYLINE"
                            Pl = New List(Of Single)
                            PlC = (Val(Gv(Ob, "70")) And 1) = 1
                        Case "TEXT", "MTEXT"
                            ReDim Dat(12)
                            St = Gv(Ob, "1")
                            ' Dat(7) and Dat(8) take the TEXT justification codes 72 and 73; a
                            ' missing code reads as 0 through Val.
                            Dat(7) = Val(Gv(Ob, "72"))
                            Dat(8) = Val(Gv(Ob, "73"))
                            If Ob(0) = "MTEXT" Then
                                '文字列はグループ3の続きにグループ1、改行は空白にする
                                St = ""
                                For k As Integer = 2 To Ob.Count - 2 Step 2
                                    If Ob(k) = "3" Then St = St & Ob(k + 1)
                                Next
                                St = Replace(St & Gv(Ob, "1"), "\P", " ")
                                '基点の位置（1:左上～9:右下）をTEXTの72/73に置き換える
                                At = Math.Max(1, Val(Gv(Ob, "71"))) - 1
                                Dat(7) = At Mod 3
                                Dat(8) = 3 - At \ 3
                            End If
                            Dat(0) = Val(Gv(Ob, "10"))
                            Dat(1) = Val(Gv(Ob, "20"))
                            'TEXTの位置合わせ点（11/21）、MTEXTでは基点そのもの
                            Dim Has11 As Boolean = Ob(0) = "MTEXT" OrElse Gv(Ob, "11") <> ""
                            Dat(6) = Val(Gv(Ob, "50"))
                            Dat(10) = Val(Gv(Ob, "40"))
                            '文字幅の半分：全角（2バイト）で文字高さ、半角でその半分
                            Dat(9) = Enc.GetByteCount(St) * Dat(10) / 4 * IIf(Ob(0) = "TEXT" AndAlso Val(Gv(Ob, "41")) > 0, Val(Gv(Ob, "41")), 1)
                            If Has11 Then
                                Dat(2) = IIf(Ob(0) = "MTEXT", Dat(0), Val(Gv(Ob, "11")))
                                Dat(3) = IIf(Ob(0) = "MTEXT", Dat(1), Val(Gv(Ob, "21")))
                                ' The alignment point widens the extents only when it is present,
                                ' so an absent one does not pull them to 0.
                                MnX = Math.Min(MnX, Dat(2)) : MxX = Math.Max(MxX, Dat(2))
                                MnY = Math.Min(MnY, Dat(3)) : MxY = Math.Max(MxY, Dat(3))
                            End If
                            ' The extents use an unrotated box from the insertion point: one full
                            ' width to the right and one height up.
                            MnX = Math.Min(MnX, Dat(0)) : MxX = Math.Max(MxX, Dat(0) + Dat(9) * 2)
                            MnY = Math.Min(MnY, Dat(1)) : MxY = Math.Max(MxY, Dat(1) + Dat(10))
                            Tex.Add({Ob, St, Dat, Has11})
                        Case Else
                            ' Other entity types are not drawn; their line number and name are
                            ' kept in NoBlk for the unprocessed-object list.
                            NoBlk.Add(Ob(1) & vbCr & Ob(0))
                    End Select
            End Select
        Next

        '図面の範囲
        For Each Sg In Seg
            MnX = Math.Min(MnX, Math.Min(Sg(1), Sg(3))) : MxX = Math.Max(MxX, Math.Max(Sg(1), Sg(3)))
            MnY = Math.Min(MnY, Math.Min(Sg(2), Sg(4))) : MxY = Math.Max(MxY, Math.Max(Sg(2), Sg(4)))
        Next
        ' When nothing was found, a 0 × 0 drawing is used so the sizes below stay finite.
        If MnX > MxX Then
            MnX = 0 : MnY = 0 : MxX = 0 : MxY = 0
        End If
        WiWidth = Math.Ceiling(MxX - MnX)
        WiHeight = Math.Ceiling(MxY - MnY)
        ' The longer side is scaled to Canbas pixels and Yper matches it: a 400 × 300 drawing with
        ' Canbas 2000 gives Xper 5 and a 2001 × 1501 bitmap. Max(1, …) avoids dividing by zero on
        ' an empty drawing.
        Xper = Canbas / Math.Max(1, Math.Max(WiWidth, WiHeight))
        Yper = Xper
        '右端と下端の線の分、1ピクセル広くする
        HyWidth = WiWidth * Xper + 1
        HyHeight = WiHeight * Yper + 1

        If Ax IsNot Nothing Then Ax.Dispose()
        Ax = New Bitmap(HyWidth, HyHeight)
        Using Gr As Graphics = Graphics.FromImage(Ax)
            Gr.Clear(Color.White)

            '線：長さがLgLmt以上で、傾きがCosLm度以内のものを横線・縦線とする
            For Each Sg In Seg
                ' Coordinates are shifted by MnX and MnY, so the list records and the status bar
                ' share one origin.
                Dim X1 As Single = Sg(1) - MnX, Y1 As Single = Sg(2) - MnY
                Dim X2 As Single = Sg(3) - MnX, Y2 As Single = Sg(4) - MnY
                ' Every segment is drawn; the length and angle tests only decide whether it also
                ' goes into LineXM or LineYM.
                Gr.DrawLine(Pens.Black, RdX(X1), RdY(Y1), RdX(X2), RdY(Y2))
                If Math.Sqrt((X2 - X1) ^ 2 + (Y2 - Y1) ^ 2) < LgLmt Then Continue For
                If Rad(Math.Abs(Y2 - Y1), Math.Abs(X2 - X1)) Then
                    ' Records are vbCr-joined with an empty field 0: field 2 is the fixed
                    ' coordinate, 4 and 6 the span's minimum and maximum, and 7 the entity name.
                    ' GetLineText and the line list read these positions.
                    LineXM.Add(Join({"", "<Yr>:", (Y1 + Y2) / 2, "<Xs>:", Math.Min(X1, X2), "<Xe>:", Math.Max(X1, X2), Sg(0)}, vbCr))
                ElseIf Rad(Math.Abs(X2 - X1), Math.Abs(Y2 - Y1)) Then
                    LineYM.Add(Join({"", "<Xr>:", (X1 + X2) / 2, "<Ys>:", Math.Min(Y1, Y2), "<Ye>:", Math.Max(Y1, Y2), Sg(0)}, vbCr))
                End If
            Next

            '文字：Jyusinで左上と中心を求め、基点を中心に回して描く
            For Each Tx In Tex
                Ob = Tx(0)
                Dat = Tx(2)
                ' The alignment point is shifted only when present, so an absent one stays 0 and
                ' Jyusin treats it as absent.
                Dat(0) = Dat(0) - MnX
                Dat(1) = Dat(1) - MnY
                If Tx(3) Then
                    Dat(2) = Dat(2) - MnX
                    Dat(3) = Dat(3) - MnY
                End If
                ' Jyusin tests 11 and 12 to decide whether an alignment point exists, so they get
                ' the shifted copies.
                Dat(11) = Dat(2)
                Dat(12) = Dat(3)
                Jyusin(Dat, Ret)
                ' Text record fields: 1 is the text, 3 and 5 the shifted centre, 6 to 12 the raw
                ' file values of 10, 20, 11, 21, 40, 41 and 50, 13 and 14 the justification as
                ' Jyusin used it, and 15 to 17 are empty.
                TexM.Add(Join({"", Tx(1), "<Xr>:", Ret(2), "<Yr>:", Ret(3), Gv(Ob, "10"), Gv(Ob, "20"), Gv(Ob, "11"), Gv(Ob, "21"), Gv(Ob, "40"), Gv(Ob, "41"), Gv(Ob, "50"), Dat(7), Dat(8), "", "", ""}, vbCr))
                ' A Font needs a positive size, so texts whose scaled height is zero or negative
                ' are listed but not drawn.
                If Dat(10) * Yper > 0 Then
                    Using Ft As New Font(FontFamily.GenericSansSerif, Dat(10) * Yper, GraphicsUnit.Pixel)
                        ' Drawing happens in a frame at the insertion pixel rotated by −angle,
                        ' because DXF angles run counter-clockwise and pixel Y points down. The
                        ' offset is the top-left corner relative to that pixel: insertion (20,10),
                        ' top-left (20,15) and Yper 5 draw at (0, −25).
                        Gr.TranslateTransform(RdX(Dat(0)), RdY(Dat(1)))
                        Gr.RotateTransform(-Dat(6))
                        Gr.DrawString(Tx(1), Ft, Brushes.Black, (Ret(0) - Dat(0)) * Xper, (Dat(1) - Ret(1)) * Yper)
                        ' Resetting the transform keeps one text's rotation from carrying over to
                        ' the next.
                        Gr.ResetTransform()
                    End Using
                End If
            Next
        End Using

        PictureBox1.Image = Ax
        ' The picture keeps the current zoom across loads.
        PictureBox1.Width = HyWidth * Zm
        PictureBox1.Height = HyHeight * Zm

        ' The trial lock turns ファイルの読込 off; the copy commands stay off with it.
        テキストの取り出しToolStripMenuItem.Enabled = ToolStripMenuItem4.Enabled
        KopiToolStripMenuItem.Enabled = ToolStripMenuItem4.Enabled
        ' Commands that need a loaded drawing are enabled here.
        ToolStripMenuItem1.Enabled = True
        レイヤー表示設定ToolStripMenuItem.Enabled = True
        データ確認ToolStripMenuItem.Enabled = True
        ToolStripMenuItem6.Enabled = True

    End Sub

    'オブジェクトのグループコードの値（最初のもの）、無い場合は空文字
    Private Function Gv(ByVal Ob As List(Of String), ByVal Code As String) As String
        ' The scan starts at index 2 to skip the name and line number, and it steps over values,
        ' so a value equal to the code is never matched. It returns the first match untrimmed, or
        ' "" when the code is absent.
        For k As Integer = 2 To Ob.Count - 2 Step 2
            If Ob(k) = Code Then
                Return Ob(k + 1)
            End If
        Next
        Return ""
    End Function

    '頂点（X、Yの順）を結ぶ線分を加える。閉じている場合は最後と最初も結ぶ
    Private Sub Rensen(ByVal Seg As List(Of Object()), ByVal Nm As String, ByVal Pt As List(Of Single), ByVal Cl As Boolean)
        ' Consecutive X, Y pairs become segments: n vertices give n − 1 segments, plus a closing
        ' one when Cl is set, so a closed four-vertex outline gives 4. Fewer than two vertices
        ' give none.
        For k As Integer = 0 To Pt.Count - 4 Step 2
            Seg.Add({Nm, Pt(k), Pt(k + 1), Pt(k + 2), Pt(k + 3)})
        Next
        If Cl AndAlso Pt.Count >= 4 Then
            Seg.Add({Nm, Pt(Pt.Count - 2), Pt(Pt.Count - 1), Pt(0), Pt(1)})
        End If
    End Sub

    ''' <summary>
    ''' Lists LineXM and then LineYM in a modal ObjectMonitor, reading fields 7 (entity name), 2, 4
    ''' and 6 of each record.
    ''' </summary>
    Private Sub ラインデータToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ラインデータToolStripMenuItem.Click

        Dim ChVal() As String
        Dim ChNu As Integer
        Dim ObjectMonitor As New ObjectMonitor
        Dim LsTmp As System.Windows.Forms.ListView = ObjectMonitor.ListView1
        Dim LvItm As System.Windows.Forms.ListViewItem

        With LsTmp
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True

            With .Columns
                .Add("線種")
                .Add("座標")
                .Add("始点")
                .Add("終点")
            End With
        End With

        '横線
        For ChNu = 0 To LineXM.Count - 1
            ChVal = LineXM(ChNu).ToString.Split(vbCr)
            LvItm = LsTmp.Items.Add("横線(" & ChVal(7) & ")")
            LvItm.SubItems.Add(ChVal(2))
            LvItm.SubItems.Add(ChVal(4))
            LvItm.SubItems.Add(ChVal(6))
        Next

        '縦線
        For ChNu = 0 To LineYM.Count - 1
            ChVal = LineYM(ChNu).ToString.Split(vbCr)
            LvItm = LsTmp.Items.Add("縦線(" & ChVal(7) & ")")
            LvItm.SubItems.Add(ChVal(2))
            LvItm.SubItems.Add(ChVal(4))
            LvItm.SubItems.Add(ChVal(6))
        Next

        'コラム幅の自動調整
        For ChNu = 0 To LsTmp.Columns.Count - 1
            LsTmp.Columns(ChNu).Width = -2
        Next

        ObjectMonitor.ShowDialog()

    End Sub

    ''' <summary>
    ''' The columns follow the TexM field order. The base point columns show raw file values, while
    ''' 横位置 and 縦位置 show the shifted centre.
    ''' </summary>
    Private Sub テキストデータToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles テキストデータToolStripMenuItem.Click

        Dim ChVal() As String
        Dim ChNu As Integer
        Dim Ck As Integer
        Dim ObjectMonitor As New ObjectMonitor
        Dim LsTmp As System.Windows.Forms.ListView = ObjectMonitor.ListView1
        Dim LvItm As System.Windows.Forms.ListViewItem

        With LsTmp
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True

            With .Columns
                .Add("テキスト")
                .Add("横位置")
                .Add("縦位置")
                .Add("基点　X軸")
                .Add("基点　Y軸")
                .Add("１１")
                .Add("２１")
                .Add("文字高さ")
                .Add("４１")
                .Add("角度")
                .Add("X軸あわせ")
                .Add("Y軸あわせ")
            End With
        End With

        '文字
        For ChNu = 0 To TexM.Count - 1
            ChVal = TexM(ChNu).ToString.Split(vbCr)
            LvItm = LsTmp.Items.Add(ChVal(1))
            With LvItm.SubItems
                .Add(ChVal(3))
                .Add(ChVal(5))
                For Ck = 6 To 17
                    .Add(ChVal(Ck))
                Next
            End With
        Next

        'コラム幅の自動調整
        For ChNu = 0 To LsTmp.Columns.Count - 1
            LsTmp.Columns(ChNu).Width = -2
        Next

        ObjectMonitor.ShowDialog()

    End Sub

    Private Sub 処理されていないオブジェクトToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 処理されていないオブジェクトToolStripMenuItem.Click

        Dim ChVal() As String
        Dim ChNu As Integer
        Dim ObjectMonitor As New ObjectMonitor
        Dim LsTmp As System.Windows.Forms.ListView = ObjectMonitor.ListView1
        Dim LvItm As System.Windows.Forms.ListViewItem

        ' With NoBlk empty no window opens. Entities on hidden layers never reach NoBlk, because
        ' ReadDxf filters them out first.
        If NoBlk.Count = 0 Then
            Exit Sub
        End If

        With LsTmp
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            With .Columns
                .Add("オブジェクト")
                .Add("場所")
            End With
        End With

        '文字
        For ChNu = 0 To NoBlk.Count - 1
            ChVal = NoBlk(ChNu).ToString.Split(vbCr)
            LvItm = LsTmp.Items.Add(ChVal(1))
            LvItm.SubItems.Add(ChVal(0))
        Next

        'コラム幅の自動調整
        For ChNu = 0 To LsTmp.Columns.Count - 1
            LsTmp.Columns(ChNu).Width = -2
        Next

        ObjectMonitor.ShowDialog()

    End Sub

    ''' <summary>
    ''' Preselects the current file when it still exists; the chosen file is loaded the same way as
    ''' a dropped one.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim ofd As System.Windows.Forms.OpenFileDialog = OpenFileDialog1

        '初期設定
        With ofd
            .Title = "ファイルの読込"
            .AddExtension = True                                       '拡張子の自動追加
            .CheckFileExists = True                                    '存在しないと怒る
            .CheckPathExists = True
            .Filter = "ＣＡＤ図面（ＤＸＦファイル）|*.dxf"          'ファイルの種類（ワイルドカード指定）
            .DefaultExt = "dxf"
            If System.IO.File.Exists(NowFile) Then                                    '初期表示するファイル名（ディフォルト値）
                .FileName = NowFile
            Else
                .FileName = ""
            End If
            .Multiselect = False
        End With

        'ダイアログボックスを表示する
        If ofd.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        If System.IO.File.Exists(ofd.FileName) = False Then
            Exit Sub
        End If

        '読込を行う
        Me.Text = System.IO.Path.GetFileName(ofd.FileName)
        NowFile = ofd.FileName

        'dxfファイルの読込
        Call ReadDxf(ofd.FileName)

        ofd = Nothing

    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click

        ' The check mark and TopMost are toggled together, so they stay in step.
        If ToolStripMenuItem5.Checked Then
            ToolStripMenuItem5.Checked = False
            Me.TopMost = False
        Else
            ToolStripMenuItem5.Checked = True
            Me.TopMost = True
        End If

    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        ' The menu presets pass percentages to ZoomTo.
        Call ZoomTo(25)
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Call ZoomTo(50)
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        Call ZoomTo(75)
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Call ZoomTo(100)
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Call ZoomTo(150)
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        Call ZoomTo(200)
    End Sub
End Class
