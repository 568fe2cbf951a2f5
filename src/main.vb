' Holds state shared across the program: the AcLayer and NoLayer lists, the settings file paths,
' nine filter presets in Flv, numeric settings, and the key state in Vk. LoadData and LoadData2
' first set defaults and then replace them only with stored values that pass DataCheck or
' DataCheck2. SaveData and SaveData2 validate the values and rewrite Dat2.dat and Dat1.dat as
' lines separated by CR. CheckKey has to run before either save, because both saves refuse to
' write unless Vk is "o".
Imports System.IO
Module main
    Public AcLayer As ArrayList
    Public NoLayer As ArrayList

    Public TexM As ArrayList
    Public LineXM As ArrayList
    Public LineYM As ArrayList
    Public TexM2 As ArrayList
    Public LineXM2 As ArrayList
    Public LineYM2 As ArrayList

    Public WiWidth As Integer
    Public WiHeight As Integer
    'DfClip設定ファイルの保存場所、ファイル名
    Public SfD As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "DfClip")
    Public Stf1 As String = Path.Combine(SfD, "Dat1.dat")
    ''' <summary>
    ''' Shift-JIS is used to read and write the settings files and to read the key file.
    ''' </summary>
    Public Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift-Jis")

    Public Const PasKey As String = "qowpeoirhyucfbwosbsiown"
    Public CosLm As Single
    Public LgLmt As Integer
    Public GfMin As Integer
    Public Canbas As Integer
    Public Fld As Integer
    Public Stf2 As String = Path.Combine(SfD, "Dat2.dat")
    ''' <summary>
    ''' Nine slots, 0 to 8. Each holds nine tab-separated fields in the layout that DataCheck
    ''' checks.
    ''' </summary>
    Public Flv(8) As String

    Public NoBlk As ArrayList
    'キー
    Public Vk As String
    Public Kys As String = Path.Combine(Application.StartupPath, "key.key")

    Public Ver As String = "1.1.0"

    Sub LoadData()
        ' Field 7 is the preset's label and must not be blank. Slots 0 and 5 to 8 get the same
        ' default.
        Flv(0) = Join(New String() {"0", "1", "", "", "", "", ChrW(2) & "<CRLF>" & ChrW(2), "フィルタなし", "1"}, vbTab)
        Flv(5) = Join(New String() {"0", "1", "", "", "", "", ChrW(2) & "<CRLF>" & ChrW(2), "フィルタなし", "1"}, vbTab)
        Flv(6) = Join(New String() {"0", "1", "", "", "", "", ChrW(2) & "<CRLF>" & ChrW(2), "フィルタなし", "1"}, vbTab)
        Flv(7) = Join(New String() {"0", "1", "", "", "", "", ChrW(2) & "<CRLF>" & ChrW(2), "フィルタなし", "1"}, vbTab)
        Flv(8) = Join(New String() {"0", "1", "", "", "", "", ChrW(2) & "<CRLF>" & ChrW(2), "フィルタなし", "1"}, vbTab)
        Flv(1) = Join(New String() {"1", "1", "", "", ChrW(2) & "<TAB>" & ChrW(2), " ", ChrW(2) & "<CRLF>" & ChrW(2), "表取り出し", "0"}, vbTab)
        Flv(2) = Join(New String() {"1", "1", "", "", ChrW(2) & "<CRLF>" & ChrW(2), " ", ChrW(2) & "<CRLF>" & ChrW(2), "表→リスト", "1"}, vbTab)
        Flv(3) = Join(New String() {"2", "0", "", "", "", " ", ChrW(2) & "<CRLF>" & ChrW(2), "縦リスト", "1"}, vbTab)
        Flv(4) = Join(New String() {"3", "1", "", "", "", " ", ChrW(2) & "<CRLF>" & ChrW(2), "横リスト", "1"}, vbTab)
        If File.Exists(Stf2) = False Then
            Exit Sub
        End If
        Dim LdD As String = File.ReadAllText(Stf2, Enc)
        ' Line i of the file goes to slot i. A line that fails DataCheck keeps that slot's
        ' default.
        Dim Arc() As String = LdD.Split(vbCr)
        For i As Integer = 0 To Arc.Length - 1
            If DataCheck(Arc(i)) = True Then
                Flv(i) = Arc(i)
            End If
        Next
    End Sub

    Sub SaveData()
        If Directory.Exists(SfD) = False Then
            Directory.CreateDirectory(SfD)
        End If
        ' Vk comes from CheckKey. The folder is created even when the save is refused.
        If Vk <> "o" Then
            MsgBox("使用制限中は設定データは保存されません。", MsgBoxStyle.Information, "おことわり")
            Exit Sub
        End If
        Dim NrV As String = Join(New String() {"0", "1", "", "", "", "", ChrW(2) & "<CRLF>" & ChrW(2), "フィルタなし", "1"}, vbTab)
        If File.Exists(Stf2) = True Then
            Kill(Stf2)
        End If
        ' Only slots 1 to 7 are reset to the default when invalid. Slots 0 and 8 are written
        ' unchanged.
        For i As Integer = 1 To 7
            If DataCheck(Flv(i)) = False Then
                Flv(i) = NrV
            End If
        Next
        Dim StD As String = Join(Flv, vbCr)
        File.WriteAllText(Stf2, StD, Enc)
        MsgBox("保存しました", MsgBoxStyle.Information, "保存")
    End Sub

    ''' <summary>
    ''' Requires exactly nine fields. Field 0 must be 0 to 3, fields 1 and 8 must be 0 or 1, and
    ''' field 7 must be non-blank. Fields 2 to 6 are not checked. Val's Double is rounded into an
    ''' Integer, so "1.4" in field 1 becomes 1 and passes. "abc" reads as 0 but is rejected by
    ''' IsNumeric.
    ''' </summary>
    Private Function DataCheck(ByVal Dat As String) As Boolean
        Dim PaCK() As String = Dat.Split(vbTab)
        Dim IfV As Integer
        If PaCK.Length <> 9 Then
            Return False
        End If
        IfV = Val(PaCK(0))
        If IsNumeric(PaCK(0)) = False Then
            Return False
        End If
        If IfV < 0 Or IfV > 3 Then
            Return False
        End If
        IfV = Val(PaCK(1))
        If IsNumeric(PaCK(1)) = False Then
            Return False
        End If
        If IfV < 0 Or IfV > 1 Then
            Return False
        End If
        If Trim(PaCK(7)) = "" Then
            Return False
        End If
        IfV = Val(PaCK(8))
        If IsNumeric(PaCK(8)) = False Then
            Return False
        End If
        If IfV < 0 Or IfV > 1 Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Fld has no default here, so it keeps its current value (0 at first).
    ''' </summary>
    Sub LoadData2()
        CosLm = 1.0
        LgLmt = 30
        GfMin = 10
        Canbas = 3000
        If File.Exists(Stf1) = False Then
            Exit Sub
        End If
        Dim LdD As String = File.ReadAllText(Stf1, Enc)
        Dim Arc() As String = LdD.Split(vbCr)
        ' All five values are applied together or none are, so one bad line keeps every default.
        If DataCheck2(Arc) = True Then
            CosLm = Val(Arc(0))
            LgLmt = Val(Arc(1))
            GfMin = Val(Arc(2))
            Canbas = Val(Arc(3))
            Fld = Val(Arc(4))
        End If
    End Sub

    Sub SaveData2()
        If Directory.Exists(SfD) = False Then
            Directory.CreateDirectory(SfD)
        End If
        If Vk <> "o" Then
            MsgBox("使用制限中は設定データは保存されません。", MsgBoxStyle.Information, "おことわり")
            Exit Sub
        End If
        Dim IgL(4) As String
        IgL(0) = CosLm.ToString
        IgL(1) = LgLmt.ToString
        IgL(2) = GfMin.ToString
        IgL(3) = Canbas.ToString
        IgL(4) = Fld.ToString
        ' An invalid set resets only the first four values, and Fld is written as it is. For
        ' example, a CosLm of 0.5 rounds to 0, which is below 1, so it is saved as 1.
        If DataCheck2(IgL) = False Then
            IgL(0) = 1
            IgL(1) = 30
            IgL(2) = 10
            IgL(3) = 3000
        End If
        If File.Exists(Stf1) = True Then
            Kill(Stf1)
        End If
        Dim StD As String = Join(IgL, vbCr)
        File.WriteAllText(Stf1, StD, Enc)
    End Sub

    ''' <summary>
    ''' Needs five entries. Entry 0 must round to 1 to 45, entries 1 and 2 only need to be numeric,
    ''' entry 3 must be exactly 1000, 3000, 5000 or 10000, and entry 4 must be 0 to 7. Any exception
    ''' returns False; for example, "1e20" overflows the Integer and is caught.
    ''' </summary>
    Private Function DataCheck2(ByVal Dat() As String) As Boolean
        Dim IfV As Integer
        Try
            If Dat.Length <> 5 Then
                Return False
            End If
            IfV = Val(Dat(0))
            If IsNumeric(Dat(0)) = False Then
                Return False
            End If
            If IfV < 1 Or IfV > 45 Then
                Return False
            End If
            IfV = Val(Dat(1))
            If IsNumeric(Dat(1)) = False Then
                Return False
            End If
            IfV = Val(Dat(2))
            If IsNumeric(Dat(2)) = False Then
                Return False
            End If
            IfV = Val(Dat(3))
            If IsNumeric(Dat(3)) = False Then
                Return False
            End If
            Select Case IfV
                Case 1000, 3000, 5000, 10000
                    Select Case Val(Dat(4))
                        Case Is < 0, Is > 7
                            Return False
                    End Select
                    Return True
                Case Else
                    Return False
            End Select
        Catch ex As Exception
            Return False
        End Try
    End Function

    Sub CheckKey()
        Vk = "x"
        If File.Exists(Kys) = False Then
            Exit Sub
        End If
        Dim DSs As String = File.ReadAllText(Kys, Enc)
        ' The whole file text must equal PasKey exactly, with no trimming, so a trailing newline
        ' leaves Vk as "x".
        If DSs = PasKey Then
            Vk = "o"
        End If
    End Sub

    Sub ErrMsg(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Exclamation, "エラー")
    End Sub

End Module
