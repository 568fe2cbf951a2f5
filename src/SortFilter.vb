''' <summary>
''' Turns the laid-out text records in main.TexM2 into one string, grouped by the drawn horizontal
''' lines (main.LineXM2) and vertical lines (main.LineYM2) and ordered by position. SortRu reads a
''' tab-separated settings record, then Xjiku and Yjiku build sorted, de-duplicated line positions
''' in XrT and YrT, and Msi drops excluded texts into Tex3. Each band or cell is then sorted by Tsx
''' or Tsy and joined through Kugi and Kugi2. The module-level arrays are shared state, so Xjiku,
''' Yjiku and Msi must run before any grouping reads them.
''' </summary>
Module SortFilter
    Public Function SortRu() As String
        Dim i As Long
        Dim j As Long
        Dim K As Long
        Dim Tmp1 As ArrayList
        Dim Tmp2 As ArrayList
        Dim Tmp3 As String
        Dim Tmp4 As String()
        Dim DataT As String()
        Dim DataS() As String
        Dim DataS2 As String
        Dim Line1 As Integer
        Dim Line2 As Integer
        Dim Pos As Integer
        Dim Target As String()
        Dim dataP As String()
        Dim Gyoto As Boolean                                '行の最初のセルがまだ書かれていない

        ' Settings fields used: 0 picks the grouping mode, 1 the sort order ("0" means X first), 2
        ' and 3 the exact and substring exclusion lists, 4 the cell separator, 5 the joiner inside
        ' a cell, 6 the row separator, and 8 ("1") skips empty cells.
        Dim Ruku As String = main.Flv(main.Fld)

        DataS = Ruku.Split(vbTab)
        DataS2 = ""

        Xjiku()
        Yjiku()

        ' An empty field still yields one empty element, so an empty field 2 removes texts that
        ' are exactly empty.
        MsA = DataS(2).Split(vbLf)
        MsB = DataS(3).Split(vbLf)

        Msi()

        ' This check runs before the mode is chosen, so even the unfiltered branch stops when
        ' every text has been excluded.
        If Tex3.Length = 0 Then
            main.ErrMsg("テキストデータがありません")
            Return ""
        End If

        Target = Tex3


        Select Case DataS(0)
            Case "1"
                ' Grid mode: each cell lies between two adjacent horizontal lines and two adjacent
                ' vertical lines.
                If XrT.Length < 2 OrElse YrT.Length < 2 Then
                    main.ErrMsg("横線又は縦線が足りません。" + vbLf + _
                    "線は最低２本囲ってください。")
                    Return ""
                End If

                ' XrT is ascending, so bands are visited from the pair with the largest Y values
                ' down to the smallest.
                For i = XrT.Length - 1 To 1 Step -1
                    Tmp1 = New ArrayList
                    Line1 = Val(XrT(i))
                    Line2 = Val(XrT(i - 1))
                    For j = 0 To Target.Length - 1
                        dataP = Target(j).Split(vbCr)
                        Pos = Val(dataP(5))
                        ' Field 5 of a record is its Y position and field 3 its X. The bounds are
                        ' strict, so a text lying exactly on a line falls into no band.
                        If Pos < Line1 AndAlso Pos > Line2 Then
                            '２本引いた枠の中
                            Tmp1.Add(Target(j))
                        End If
                    Next

                    Gyoto = True
                    ' Columns go left to right over adjacent YrT pairs, so with lines at 10, 50
                    ' and 90 a text at X 30 lands in the first cell and one at X 50 in none.
                    For K = 0 To YrT.Length - 2
                        Tmp2 = New ArrayList
                        Line1 = Val(YrT(K))
                        Line2 = Val(YrT(K + 1))
                        For j = 0 To Tmp1.Count - 1
                            dataP = Tmp1(j).ToString.Split(vbCr)

                            Pos = Val(dataP(3))
                            If Pos > Line1 AndAlso Pos < Line2 Then
                                '２本引いた枠の中
                                Tmp2.Add(Tmp1(j))
                            End If
                        Next
                        ' The sort helpers expect String() and rewrite the array elements in place
                        ' with rounded positions.
                        dataP = DirectCast(Tmp2.ToArray(GetType(String)), String())
                        If DataS(1) = "0" Then
                            Tsx(dataP)
                        Else
                            Tsy(dataP)
                        End If

                        ' After sorting, only field 1 (the text itself) is kept for joining.
                        For j = 0 To dataP.Length - 1
                            DataT = dataP(j).Split(vbCr)
                            dataP(j) = DataT(1)
                        Next
                        ' With field 8 set to "1" an empty cell is skipped entirely, so it adds no
                        ' separator and leaves Gyoto unchanged.
                        If DataS(8) = "1" And dataP.Length = 0 Then
                            'データ無し
                        Else
                            If dataP.Length = 0 Then
                                Tmp3 = ""
                            Else
                                Tmp3 = Kugi(dataP, DataS(5))
                            End If

                            ' The first piece is never preceded by a separator.
                            If DataS2 = "" Then
                                DataS2 = Tmp3
                            Else
                                ' The first cell written in each row, after any skipped empty
                                ' ones, is joined with the row separator, and later cells with the
                                ' cell separator.
                                If Gyoto Then
                                    DataS2 = Kugi2(DataS(6), DataS2, Tmp3)
                                Else
                                    DataS2 = Kugi2(DataS(4), DataS2, Tmp3)
                                End If
                            End If
                            Gyoto = False
                        End If
                    Next
                Next
            ' Row mode: only the horizontal lines are used, and each band becomes one piece joined
            ' with the row separator.
            Case "2"
                If XrT.Length < 2 Then
                    main.ErrMsg("横線が足りません。" + vbLf + _
                    "線は最低２本囲ってください。")
                    Return ""
                End If

                For i = XrT.Length - 1 To 1 Step -1
                    Tmp1 = New ArrayList
                    Line1 = Val(XrT(i))
                    Line2 = Val(XrT(i - 1))
                    For j = 0 To Target.Length - 1
                        dataP = Target(j).Split(vbCr)

                        Pos = Val(dataP(5))
                        If Pos < Line1 AndAlso Pos > Line2 Then
                            '２本引いた枠の中
                            Tmp1.Add(Target(j))
                        End If
                    Next
                    dataP = DirectCast(Tmp1.ToArray(GetType(String)), String())
                    If DataS(1) = "0" Then
                        Tsx(dataP)
                    Else
                        Tsy(dataP)
                    End If

                    For j = 0 To dataP.Length - 1
                        DataT = dataP(j).Split(vbCr)
                        dataP(j) = DataT(1)
                    Next
                    If DataS(8) = "1" And dataP.Length = 0 Then
                        'データ無し
                    Else
                        If dataP.Length = 0 Then
                            Tmp3 = ""
                        Else
                            Tmp3 = Kugi(dataP, DataS(5))
                        End If

                        If DataS2 = "" Then
                            DataS2 = Tmp3
                        Else
                            DataS2 = Kugi2(DataS(6), DataS2, Tmp3)
                        End If
                    End If
                Next
            ' Column mode: each strip between adjacent vertical lines becomes one piece, taken
            ' left to right.
            Case "3"
                If YrT.Length < 2 Then
                    main.ErrMsg("縦線が足りません。" + vbLf + _
                    "線は最低２本囲ってください。")
                    Return ""
                End If

                For i = 0 To YrT.Length - 2
                    Tmp1 = New ArrayList
                    Line1 = Val(YrT(i))
                    Line2 = Val(YrT(i + 1))
                    For j = 0 To Target.Length - 1
                        dataP = Target(j).Split(vbCr)

                        Pos = Val(dataP(3))
                        If Pos > Line1 AndAlso Pos < Line2 Then
                            '２本引いた枠の中
                            Tmp1.Add(Target(j))
                        End If
                    Next
                    dataP = DirectCast(Tmp1.ToArray(GetType(String)), String())
                    If DataS(1) = "0" Then
                        Tsx(dataP)
                    Else
                        Tsy(dataP)
                    End If

                    For j = 0 To dataP.Length - 1
                        DataT = dataP(j).Split(vbCr)
                        dataP(j) = DataT(1)
                    Next
                    If DataS(8) = "1" And dataP.Length = 0 Then
                        'データ無し
                    Else
                        If dataP.Length = 0 Then
                            Tmp3 = ""
                        Else
                            Tmp3 = Kugi(dataP, DataS(5))
                        End If

                        If DataS2 = "" Then
                            DataS2 = Tmp3
                        Else
                            DataS2 = Kugi2(DataS(6), DataS2, Tmp3)
                        End If
                    End If
                Next
            ' Draws from main.TexM2 directly, so the exclusion lists applied by Msi do not affect
            ' this branch, and every text is separated by field 6.
            Case Else
                'フィルタ無し
                Tmp4 = DirectCast(main.TexM2.ToArray(GetType(String)), String())

                If DataS(1) = "0" Then
                    Tsx(Tmp4)
                Else
                    Tsy(Tmp4)
                End If

                For i = 0 To Tmp4.Length - 1
                    DataT = Tmp4(i).ToString.Split(vbCr)
                    If DataS2 <> "" Then
                        DataS2 = Kugi2(DataS(6), DataS2, DataT(1))
                    Else
                        DataS2 = DataT(1)
                    End If
                Next
        End Select
        ' The empty string is still returned after the message, so callers receive "" in this case
        ' as well.
        If DataS2 = "" Then
            main.ErrMsg("テキストデータがありません")
        End If
        Return DataS2
    End Function
    '-----------------------------------------------------
    Private XrT() As String
    ''' <summary>
    ''' XrT holds horizontal line positions as plain ascending numbers; YrT holds vertical line
    ''' positions as 20-digit zero-padded strings, ascending. Val reads both forms.
    ''' </summary>
    Private YrT() As String
    '-----------------------------------------------------
    Private Sub Xjiku()
        ' Left empty when there are no lines, because the merge step below reads element 0.
        ReDim XrT(-1)
        If main.LineXM2.Count = 0 Then Exit Sub

        ReDim XrT(main.LineXM2.Count - 1)

        Dim i As Integer
        Dim y As Integer

        For i = 0 To main.LineXM2.Count - 1
            XrT(i) = TenkY(main.LineXM2.Item(i).ToString.Split(vbCr)(2))
        Next

        ' Flipped, padded values sort as text in numeric order for non-negative numbers, which
        ' puts the largest original Y first.
        System.Array.Sort(XrT)

        ' Lines closer than main.GfMin to the last kept line are dropped. With GfMin 5, flipped
        ' values 100, 103 and 110 keep 100 and 110, because 100 + 5 > 103 but 105 < 110.
        y = Val(XrT(0))
        For i = 1 To XrT.Length - 1
            If y + main.GfMin > Val(XrT(i)) Then
                XrT(i) = "Nothing"
            Else
                y = Val(XrT(i))
            End If
        Next

        ' Undoes the TenkY flip, so the kept values are original Y positions rounded, now
        ' descending.
        For i = 0 To XrT.Length - 1
            If XrT(i) <> "Nothing" Then
                XrT(i) = main.WiHeight - Val(XrT(i))
            End If
        Next

        XrT = Filter(XrT, "Nothing", False)

        ' Reversing gives ascending Y, which the band loops rely on when they treat XrT(i) as the
        ' upper bound and XrT(i - 1) as the lower bound.
        Array.Reverse(XrT)
    End Sub
    '-----------------------------------------------------
    Private Sub Yjiku()
        ReDim YrT(-1)
        If main.LineYM2.Count = 0 Then Exit Sub

        ReDim YrT(main.LineYM2.Count - 1)

        Dim i As Integer
        Dim y As Integer

        For i = 0 To main.LineYM2.Count - 1
            YrT(i) = Tenk(main.LineYM2.Item(i).ToString.Split(vbCr)(2))
        Next

        ' No flip here, so vertical lines end up ascending in X, with the same GfMin merge as
        ' horizontal lines.
        System.Array.Sort(YrT)


        y = Val(YrT(0))
        For i = 1 To YrT.Length - 1
            If y + main.GfMin > Val(YrT(i)) Then
                YrT(i) = "Nothing"
            Else
                y = YrT(i)
            End If
        Next

        YrT = Filter(YrT, "Nothing", False)
    End Sub

    '-----------------------------------------------------
    Private Sub Tsy(ByRef DataS() As String)
        ' Orders records by descending Y, then ascending X, then text, by sorting composite keys.
        ' It then rewrites each record in the standard layout with rounded positions.
        Dim i As Integer
        Dim DataT(DataS.Length - 1) As String
        Dim dataP() As String

        For i = 0 To DataT.Length - 1
            dataP = DataS(i).Split(vbCr)

            ' With WiHeight 100, Y 30 and X 12.4, the key is the padded 70, a CR, the padded 12, a
            ' CR and the text. The padding keeps the text sort numeric.
            DataT(i) = TenkY(dataP(5)) & vbCr & Tenk(dataP(3)) & vbCr & dataP(1)
        Next

        System.Array.Sort(DataT)

        For i = 0 To DataT.Length - 1
            dataP = DataT(i).Split(vbCr)

            ' Rebuilds fields 0 to 6 as empty, text, "<Xr>:", X, "<Yr>:", Y, empty, so later
            ' Split(vbCr) calls find text at 1, X at 3 and Y at 5. Y is recovered as WiHeight
            ' minus the flipped value.
            DataS(i) = vbCr & _
            dataP(2) & vbCr & "<Xr>:" & vbCr & _
            Val(dataP(1)) & vbCr & _
            "<Yr>:" & vbCr & _
            main.WiHeight - Val(dataP(0)) & vbCr
        Next
    End Sub
    '-----------------------------------------------------
    Private Sub Tsx(ByRef DataS() As String)
        ' Same as Tsy, but the key puts X first, so the order is ascending X, then descending Y,
        ' then text.
        Dim i As Integer

        Dim DataT(DataS.Length - 1) As String
        Dim dataP() As String

        For i = 0 To DataT.Length - 1
            dataP = DataS(i).Split(vbCr)
            DataT(i) = Tenk(dataP(3)) & vbCr & TenkY(dataP(5)) & vbCr & dataP(1)
        Next

        System.Array.Sort(DataT)

        For i = 0 To DataT.Length - 1
            dataP = DataT(i).Split(vbCr)

            DataS(i) = vbCr & _
            dataP(2) & vbCr & "<Xr>:" & vbCr & _
            Val(dataP(0)) & vbCr & _
            "<Yr>:" & vbCr & _
            main.WiHeight - Val(dataP(1)) & vbCr
        Next
    End Sub
    ''' <summary>
    ''' Rounds half up (12.5 gives 13) and left-pads to 20 characters, so string order matches
    ''' numeric order for non-negative values.
    ''' </summary>
    Private Function Tenk(ByVal DataS As String) As String

        Dim Dstr As String
        Dim Ddata As Double
        Dim Dwork As String

        Ddata = Int(Val(DataS) + 0.5)

        Dstr = "00000000000000000000" & Ddata
        Dwork = Mid(Dstr, Dstr.Length - 20 + 1, 20)
        Tenk = Dwork

    End Function
    ''' <summary>
    ''' Rounds, then stores WiHeight minus the value padded the same way, which reverses the order:
    ''' a larger Y gives a smaller key.
    ''' </summary>
    Private Function TenkY(ByVal DataS As String) As String

        Dim Dstr As String
        Dim Ddata As Long
        Dim Dwork As String

        Ddata = Int(Val(DataS) + 0.5)

        Dwork = main.WiHeight - Ddata
        Dstr = "00000000000000000000" & Dwork
        Dwork = Mid(Dstr, Dstr.Length - 20 + 1, 20)

        Return Dwork
    End Function
    ''' <summary>
    ''' MsA holds exact-match exclusions, MsB substring exclusions, and Tex3 the texts that survive
    ''' them. Msi fills Tex3 each time it runs.
    ''' </summary>
    Private MsA() As String
    Private MsB() As String
    Private Tex3() As String

    ''' <summary>
    ''' Copies main.TexM2 and marks each record whose text (field 1) equals an MsA entry or contains
    ''' a non-empty MsB entry. It then removes the marked records in one pass.
    ''' </summary>
    Private Sub Msi()
        Tex3 = DirectCast(main.TexM2.ToArray(GetType(String)), String())

        Dim i As Integer
        Dim j As Integer
        Dim At() As String
        Dim Flg As Boolean

        For i = 0 To Tex3.Length - 1
            At = Tex3(i).Split(vbCr)
            Flg = False
            For j = 0 To MsA.Length - 1
                If MsA(j) = At(1) Then
                    ' The marker has no position fields, so it is never parsed as a record; the
                    ' Filter call at the end removes it.
                    Tex3(i) = vbCr & vbCr & "<nothing>" & vbCr & vbCr
                    Flg = True
                    Exit For
                End If
            Next
            If Flg Then Continue For
            For j = 0 To MsB.Length - 1
                ' Empty entries are skipped because InStr reports a match for an empty search
                ' string, which would exclude every text.
                If MsB(j) <> "" Then
                    ' Binary comparison makes the substring test case-sensitive.
                    If InStr(At(1), MsB(j), CompareMethod.Binary) <> 0 Then
                        Tex3(i) = vbCr & vbCr & "<nothing>" & vbCr & vbCr
                        Exit For
                    End If
                End If
            Next
        Next

        Tex3 = Filter(Tex3, vbCr & vbCr & "<nothing>" & vbCr & vbCr, False)
    End Sub

    ''' <summary>
    ''' Joins the texts of one cell. The ChrW(2)-wrapped tokens stand for control characters; any
    ''' other value is used literally as the joiner.
    ''' </summary>
    Private Function Kugi(ByVal DataB() As String, ByVal DataA As String) As String
        Select Case DataA
            Case ChrW(2) & "<CR>" & ChrW(2)
                Kugi = Join(DataB, vbCr)
            Case ChrW(2) & "<CRLF>" & ChrW(2)
                Kugi = Join(DataB, vbCrLf)
            Case ChrW(2) & "<LF>" & ChrW(2)
                Kugi = Join(DataB, vbLf)
            Case ChrW(2) & "<TAB>" & ChrW(2)
                Kugi = Join(DataB, vbTab)
            Case Else
                Kugi = Join(DataB, DataA)
        End Select

    End Function
    ''' <summary>
    ''' Appends one piece to the running result with the separator DataA, using the same tokens as
    ''' Kugi, so a token setting like "&lt;TAB&gt;" wrapped in ChrW(2) inserts a real tab.
    ''' </summary>
    Private Function Kugi2(ByVal DataA As String, ByVal DataB As String, ByVal DataC As String) As String
        Select Case DataA
            Case ChrW(2) & "<CR>" & ChrW(2)
                Kugi2 = DataB & vbCr & DataC
            Case ChrW(2) & "<CRLF>" & ChrW(2)
                Kugi2 = DataB & vbCrLf & DataC
            Case ChrW(2) & "<LF>" & ChrW(2)
                Kugi2 = DataB & vbLf & DataC
            Case ChrW(2) & "<TAB>" & ChrW(2)
                Kugi2 = DataB & vbTab & DataC
            Case Else
                Kugi2 = DataB & DataA & DataC

        End Select
    End Function

End Module
