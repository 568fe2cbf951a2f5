''' <summary>
''' 設定 dialog. It shows CosLm, LgLmt, GfMin and Canbas and puts the new values into main on OK;
''' they apply from the next read or 再描画. The controls offer only what DataCheck2 accepts.
''' </summary>
Public Class Setting

    Private Sub Setting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumericUpDown1.Value = CosLm
        NumericUpDown2.Value = LgLmt
        NumericUpDown3.Value = GfMin
        ComboBox1.SelectedItem = Canbas.ToString
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CosLm = NumericUpDown1.Value
        LgLmt = NumericUpDown2.Value
        GfMin = NumericUpDown3.Value
        Canbas = Val(ComboBox1.SelectedItem)
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
