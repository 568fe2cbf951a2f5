''' <summary>
''' 編集ウインドウ. It shows SortRu's result for the selection (TexM2, LineXM2, LineYM2) in an
''' editable box. Choosing a filter here sets Fld, which Form1 reads again after it closes.
''' </summary>
Public Class TextDrow

    Private Sub TextDrow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FilterSet.Namae(ComboBox1)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedIndex < 0 Then Exit Sub
        Fld = ComboBox1.SelectedIndex
        TextBox1.Text = SortRu()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Fs As New FilterSet
        Fs.ShowDialog()
        ' Choosing Fld again shows SortRu's result for the edited preset.
        FilterSet.Namae(ComboBox1)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Clipboard.SetText rejects an empty string.
        If TextBox1.Text <> "" Then
            Clipboard.SetText(TextBox1.Text)
        End If
    End Sub
End Class
