''' <summary>
''' Shows the layer names in AcLayer as a checked list and turns the unchecked ones into the NoLayer
''' list. On load, every layer starts checked unless its name already appears in NoLayer. On close,
''' NoLayer is rebuilt from whichever items are unchecked. Both lists must already exist before the
''' form loads. The two menu commands either check every layer, or uncheck everything and then check
''' only the selected rows.
''' </summary>
Public Class Layer

    Private Sub Layer_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' A new list is built on every close, so a hidden name that is not in the current list is
        ' lost.
        NoLayer = New ArrayList
        With Me.ListView1
            For i As Integer = 0 To .Items.Count - 1
                With .Items(i)
                    If .Checked = False Then
                        NoLayer.Add(.Text)
                    End If
                End With
            Next
        End With
    End Sub

    Private Sub Layer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.ListView1
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            .CheckBoxes = True
            .Columns.Add("レイヤー名")
            For i As Integer = 0 To AcLayer.Count - 1
                .Items.Add(AcLayer(i))
            Next
            For i As Integer = 0 To AcLayer.Count - 1
                .Items(i).Checked = True
                For j As Integer = 0 To NoLayer.Count - 1
                    ' Names must match exactly; each layer is compared against every NoLayer
                    ' entry.
                    If NoLayer(j) = AcLayer(i) Then
                        .Items(i).Checked = False
                    End If
                Next
            Next
            .Columns(0).Width = -2
        End With
    End Sub

    Private Sub Layer_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Me.ListView1.Width = Me.Width - 8
        Me.ListView1.Height = Me.Height - 50
    End Sub

    Private Sub 全アイテム表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全アイテム表示ToolStripMenuItem.Click
        With Me.ListView1
            For i As Integer = 0 To .Items.Count - 1
                .Items(i).Checked = True
            Next
        End With
    End Sub

    Private Sub 選択アイテム以外非表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 選択アイテム以外非表示ToolStripMenuItem.Click
        With Me.ListView1
            For i As Integer = 0 To .Items.Count - 1
                .Items(i).Checked = False
            Next
            ' Row selection is left as it is; only the check marks change.
            For i As Integer = 0 To .SelectedItems.Count - 1
                .SelectedItems(i).Checked = True
            Next
        End With
    End Sub
End Class
