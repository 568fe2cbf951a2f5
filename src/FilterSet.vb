''' <summary>
''' フィルタ設定 dialog. A preset is picked by name and its nine fields are shown; what is edited
''' goes back into Flv when another preset is picked, on save and on close. 保存 calls SaveData.
''' </summary>
Public Class FilterSet
    ''' <summary>
    ''' Index of the preset shown in the fields, -1 until one is shown.
    ''' </summary>
    Dim Cur As Integer = -1

    Private Sub FilterSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Namae(ComboBox1)
    End Sub

    'フィルタ名を並べ直し、Fldを選ぶ（TextDrowも使う）
    Friend Shared Sub Namae(ByVal Cb As ComboBox)
        Cb.Items.Clear()
        For i As Integer = 0 To 8
            Cb.Items.Add(Flv(i).Split(vbTab)(7))
        Next
        Cb.SelectedIndex = Fld
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim Dat() As String
        If ComboBox1.SelectedIndex < 0 Then Exit Sub
        Kakikomi()
        Cur = ComboBox1.SelectedIndex
        Dat = Flv(Cur).Split(vbTab)
        ComboBox2.SelectedIndex = Val(Dat(0))
        ComboBox3.SelectedIndex = Val(Dat(1))
        ' Word lists are stored one word a line, joined with vbLf.
        TextBox2.Text = Replace(Dat(2), vbLf, vbCrLf)
        TextBox3.Text = Replace(Dat(3), vbLf, vbCrLf)
        ' <TAB>, <CRLF>, <CR> and <LF> are stored wrapped in ChrW(2) and shown without it.
        TextBox4.Text = Replace(Dat(4), ChrW(2), "")
        TextBox5.Text = Replace(Dat(5), ChrW(2), "")
        TextBox6.Text = Replace(Dat(6), ChrW(2), "")
        TextBox1.Text = Dat(7)
        CheckBox1.Checked = Dat(8) = "1"
    End Sub

    '表示中のフィルタをFlvに書き戻す
    Private Sub Kakikomi()
        If Cur < 0 Then Exit Sub
        Flv(Cur) = Join(New String() {ComboBox2.SelectedIndex, ComboBox3.SelectedIndex, Join(TextBox2.Lines, vbLf), Join(TextBox3.Lines, vbLf), Fugou(TextBox4.Text), Fugou(TextBox5.Text), Fugou(TextBox6.Text), TextBox1.Text, IIf(CheckBox1.Checked, "1", "0")}, vbTab)
        If ComboBox1.Items(Cur) <> TextBox1.Text Then
            ComboBox1.Items(Cur) = TextBox1.Text
        End If
    End Sub

    '区切りの記号を、Kugi と Kugi2 が読む形にする
    Private Function Fugou(ByVal Dat As String) As String
        Select Case Dat
            Case "<TAB>", "<CRLF>", "<CR>", "<LF>"
                Return ChrW(2) & Dat & ChrW(2)
        End Select
        Return Dat
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Kakikomi()
        SaveData()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub FilterSet_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Kakikomi()
    End Sub
End Class
