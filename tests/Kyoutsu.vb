<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a main window started as the program starts it, DXF files made for a
''' test, and a timer that answers the dialogs and message boxes a command opens.
''' </summary>
Friend Module Kyoutsu

    ''' <summary>
    ''' Shows a new Form1 with its settings folder in a fresh temporary folder and filter 0.
    ''' </summary>
    Function Kidou() As Form1
        SfD = Path.Combine(Path.GetTempPath(), "DfClipTest", Guid.NewGuid().ToString("N"))
        Stf1 = Path.Combine(SfD, "Dat1.dat")
        Stf2 = Path.Combine(SfD, "Dat2.dat")
        Fld = 0
        Dim F As New Form1
        F.Show()
        Return F
    End Function

    ''' <summary>
    ''' Writes a Shift-JIS DXF file whose ENTITIES section holds the given codes and values.
    ''' </summary>
    Function Dxf(ByVal ParamArray Gr() As Object) As String
        Dim P As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".dxf")
        Dim L As New List(Of String) From {"0", "SECTION", "2", "ENTITIES"}
        L.AddRange(Gr.Select(Function(G) G.ToString))
        L.AddRange({"0", "ENDSEC", "0", "EOF"})
        File.WriteAllLines(P, L, Enc)
        Return P
    End Function

    ''' <summary>
    ''' A two-row, three-column table on layer WAKU: horizontal lines at Y 100, 200 and 300, vertical
    ''' lines at X 100, 200, 300 and 400, its six texts on layer MOJI. Shifted as ReadDxf shifts it,
    ''' it lies from X 0 to 300 and Y 0 to 200.
    ''' </summary>
    Function Hyou() As Object()
        Dim L As New List(Of Object)
        For Each Y In {100, 200, 300}
            L.AddRange({0, "LINE", 8, "WAKU", 10, 100, 20, Y, 11, 400, 21, Y})
        Next
        For Each X In {100, 200, 300, 400}
            L.AddRange({0, "LINE", 8, "WAKU", 10, X, 20, 100, 11, X, 21, 300})
        Next
        Dim Tx = {"品名", "数量", "単価", "りんご", "3", "120"}
        For i As Integer = 0 To 5
            L.AddRange({0, "TEXT", 8, "MOJI", 10, 110 + 100 * (i Mod 3), 20, 240 - 100 * (i \ 3), 40, 20, 1, Tx(i)})
        Next
        Return L.ToArray
    End Function

    ''' <summary>
    ''' A started Form1 with the table, and any more entities, dropped on it and all of it selected.
    ''' </summary>
    Function HyouKidou(ByVal ParamArray Extra() As Object) As Form1
        Dim F = Kidou()
        Otosu(F, Dxf(Hyou().Concat(Extra).ToArray))
        Sentaku(F, -10, 210, 310, -10)
        Return F
    End Function

    ''' <summary>
    ''' Calls one of the form's private members, as its menu or event would.
    ''' </summary>
    Function Yobu(ByVal Ob As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Return Ob.GetType.GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ob, Args)
    End Function

    ''' <summary>
    ''' Drops a file on the drawing panel, as the user opens a drawing.
    ''' </summary>
    Sub Otosu(ByVal F As Form1, ByVal P As String)
        Yobu(F, "Panel1_DragDrop", F.Panel1, New DragEventArgs(New DataObject(DataFormats.FileDrop, {P}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>
    ''' Sets the selection box in drawing units, as dragging the mouse does.
    ''' </summary>
    Sub Sentaku(ByVal F As Form1, ByVal Sx As Integer, ByVal Sy As Integer, ByVal Ex As Integer, ByVal Ey As Integer)
        Dim Na = {"SxM", "SyM", "ExM", "EyM"}, Va = {Sx, Sy, Ex, Ey}
        For i As Integer = 0 To 3
            GetType(Form1).GetField(Na(i), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(F, Va(i))
        Next
    End Sub

    ''' <summary>
    ''' Runs Act while a timer hands each form that it opens to Dlg and then closes it. Returns
    ''' the captions of those forms, so a message box shows as its title.
    ''' </summary>
    Function Kakunin(ByVal Act As Action, Optional ByVal Dlg As Action(Of Form) = Nothing) As List(Of String)
        Dim Mae As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList
        Dim Ret As New List(Of String)
        Dim Tm As New Timer With {.Interval = 100}
        AddHandler Tm.Tick, Sub()
                                For Each F In Application.OpenForms.Cast(Of Form).ToList
                                    If Mae.Contains(F) = False AndAlso F.Visible Then
                                        Mae.Add(F)
                                        Ret.Add(F.Text)
                                        ' Posted, so that a message box that Dlg opens gets its own tick.
                                        F.BeginInvoke(Sub()
                                                          If Dlg IsNot Nothing Then Dlg(F)
                                                          F.Close()
                                                      End Sub)
                                    End If
                                Next
                            End Sub
        Tm.Start()
        Try
            Act()
        Finally
            Tm.Dispose()
        End Try
        Return Ret
    End Function

End Module
