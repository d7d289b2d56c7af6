' Edits per-material property tables one material at a time, starting at material 1 on load and
' moving on with Button1 until Nmat is reached, after which AnIsoTDat1 is opened. MDatDisp copies
' the arrays for material KSmat into a string DataTable bound to the grid. MDatStore reads that
' table and TextBox1 back into the same arrays. PasteTreat stores the screen first, snapshots grid
' columns 1 to 5 into DataBuf, then writes clipboard text starting at the current cell;
' CancelTreat puts that snapshot back only while the same material is still shown. Key presses and
' mouse releases in the grid set KdataChange to 1.
Partial Public Class AnIsoTDat4

    ''' <summary>
    ''' Snapshot of grid columns 1 to 5 taken by PasteTreat, indexed (column, row); CancelTreat
    ''' writes it back.
    ''' </summary>
    Private DataBuf(,) As String
    ''' <summary>
    ''' Row and column of the current cell when the last paste began; PasteTreat and CancelTreat
    ''' return the cursor there, and MDatDisp scrolls to them.
    ''' </summary>
    Private Inum As Integer
    Private Jnum As Integer
    ''' <summary>
    ''' Number of the material being shown, from 1 up to Nmat.
    ''' </summary>
    Private KSmat As Integer
    ''' <summary>
    ''' Material number recorded at paste time, so a cancel after Button1 has moved on is refused.
    ''' </summary>
    Private KSmatP As Integer
    ''' <summary>
    ''' Table bound to the grid; MDatStore reads the edited values from it.
    ''' </summary>
    Private Dtx As New DataTable

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    '*************************************************************************
    ' クリップボードによる操作を取り消す
    ' CancelTreat
    '*************************************************************************
    Private Sub CancelTreat()
        ' Restores the grid from DataBuf. The arrays are not touched here; the restored cells
        ' reach them through Dtx on the next MDatStore.
        Dim i, j As Integer
        Dim Rowlast, ColumnLast As Integer

        If KSmat <> KSmatP Then
            MsgBox("貼り付けた材料番号が異なります！", , "操作エラー")
            Exit Sub
        End If

        ' The row count comes from NMdiv of the current material, matching the size DataBuf was
        ' given, since KSmat equals KSmatP at this point.
        Rowlast = NMdiv(KSmat) - 1
        ColumnLast = 5

        For i = 0 To Rowlast
            For j = 1 To ColumnLast
                DataGrid1(j, i).Value = DataBuf(j, i)
            Next
        Next

        DataGrid1.CurrentCell = DataGrid1.Item(Jnum, Inum)

    End Sub

    '*************************************************************************
    '  材料物性値の表示
    '  MDatDisp
    '*************************************************************************
    Private Sub MDatDisp(ByVal k As Integer)
        ' Rebuilds the grid for material k: row i-1 shows entry i of each array as Str text, so
        ' with NMdiv(k)=3 rows 0 to 2 hold entries 1 to 3. Column 0 holds only the entry number
        ' and is never read back.
        Dim i As Integer
        Dim Dt As New DataTable
        Dim NewRow As DataRow


        Label2.Text = "材料番号" + Str(k)


        TextBox1.Text = Rou(k)

        Dt.MinimumCapacity = NMdiv(k)
        Dt.Columns.Add("区分番号", GetType(String))
        Dt.Columns.Add("比熱", GetType(String))
        Dt.Columns.Add("λx", GetType(String))
        Dt.Columns.Add("λy", GetType(String))
        Dt.Columns.Add("λz", GetType(String))
        Dt.Columns.Add("上限温度", GetType(String))

        For i = 1 To NMdiv(k)
            NewRow = Dt.NewRow
            NewRow(0) = Str(i)      'ループ変数＝要素（区分）番号
            NewRow(1) = Str(Cspec(k, i))
            NewRow(2) = Str(RlamdaX(k, i))
            NewRow(3) = Str(RlamdaY(k, i))
            NewRow(4) = Str(RlamdaZ(k, i))
            NewRow(5) = Str(TempMat(k, i))
            Dt.Rows.Add(NewRow)
        Next i

        ' Kept in Dtx so MDatStore can read the edited cells.
        Dtx = Dt

        ' Under Mono, binding while the columns size to all cells throws, so size them after binding.
        DataGrid1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        DataGrid1.DataSource = Dtx
        DataGrid1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DataGrid1.FirstDisplayedScrollingRowIndex = Inum        ' 最初に表示される行の設定
        DataGrid1.FirstDisplayedScrollingColumnIndex = Jnum     ' 最初に表示される列の設定
    End Sub
    '*************************************************************************
    '  密度が数値でなければメッセージを出して False を返す
    '  RouCheck
    '*************************************************************************
    Private Function RouCheck() As Boolean
        ' Guards the CSng conversion in MDatStore, which would fail on non-numeric text.
        If Not IsNumeric(TextBox1.Text) Then
            MsgBox("密度が数値ではありません！", , "データエラー")
            Return False
        End If
        Return True
    End Function
    '*************************************************************************
    '  画面上の材料定数をk番目の配列に格納
    '  MDatStore
    '*************************************************************************
    Private Sub MDatStore(ByVal k As Integer)
        ' Precondition: RouCheck has passed. KdataChange is raised only when the TextBox1 value
        ' differs from the stored one; the grid values are copied back every time.
        Dim ρo As Single                                            ' 入力前の値の格納
        Dim i, ii As Integer

        ρo = Rou(k)
        Rou(k) = CSng(TextBox1.Text)

        If ρo <> Rou(k) Then
            KdataChange = 1
        End If

        For i = 1 To NMdiv(k)
            ii = i - 1
            ' Val yields 0 for a cell that does not start with a number, so bad grid text is
            ' stored as 0 rather than rejected.
            Cspec(k, i) = Val(Dtx.Rows(ii).Item(1))
            RlamdaX(k, i) = Val(Dtx.Rows(ii).Item(2))
            RlamdaY(k, i) = Val(Dtx.Rows(ii).Item(3))
            RlamdaZ(k, i) = Val(Dtx.Rows(ii).Item(4))
            TempMat(k, i) = Val(Dtx.Rows(ii).Item(5))
        Next
    End Sub
    '*************************************************************************
    '  クリップボードによるデータの配列への取り込み
    '  PasteTreat
    '*************************************************************************
    Private Sub PasteTreat()
        ' Rows are split on line ends and columns on tab or comma. Example: text 1,2 CRLF 3,4 CRLF
        ' becomes 1,2 CR 3,4 CR after the replaces and splits into three parts. The empty last
        ' part drops Lent to 2, and with the cursor at column 1, row 0 the values fill columns 1
        ' and 2 of rows 0 and 1.
        Dim RowStr As String   '貼り付け処理に必要な文字列
        Dim i, ii, j, Lent, Rowlast, RowStart, RowCheck, ColumnLast As Integer
        Dim Datastrs(), Datastr() As String
        Dim Rowsplit As Char = ControlChars.Cr '行の区切り文字
        Dim ClmSplit As Char() = {ControlChars.Tab, ","c} '列の区切り文字（後は追加で変更可能）

        'copy and paste
        If Not (Clipboard.ContainsData(DataFormats.Text)) Then  ' Clipboard の　text　判断
            MsgBox("クリップボードのデータ形式が違います！", , "データエラー")
            Exit Sub
        End If
        If Not RouCheck() Then Exit Sub                         ' 密度が数値でなければ格納しない
        ' Turn CRLF and LF line ends into CR, the single row separator used by the split below.
        RowStr = Clipboard.GetText().Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)  ' 貼り付けた文字列

        Datastrs = RowStr.Split(Rowsplit)  '貼り付けたものを区分ごとに分割し、datastrsへ格納
        Lent = Datastrs.Length '行数の把握（貼り付けた区分数を把握）
        If Datastrs(Lent - 1) = "" Then Lent = Lent - 1 ' 改行後の段数を調整

        j = DataGrid1.CurrentCell.ColumnIndex  '現在のカーソル列番号の検知
        RowStart = DataGrid1.CurrentCell.RowIndex '現在のカーソル行番号の検知

        Inum = RowStart
        Jnum = j
        KSmatP = KSmat '操作前の材料番号の記憶

        ' Stores the screen before the snapshot, so the arrays hold the pre-paste values.
        MDatStore(KSmat)
        Rowlast = NMdiv(KSmat) - 1
        ColumnLast = 5

        ReDim DataBuf(ColumnLast, Rowlast)

        For i = 0 To Rowlast
            For ii = 1 To ColumnLast
                DataBuf(ii, i) = DataGrid1(ii, i).Value
            Next
        Next

        For i = 0 To Lent - 1
            RowCheck = RowStart + i 'カーソル行位置から貼り付け区分数分の行をチェック
            ' Pasted lines past the last entry of the material are dropped.
            If RowCheck > Rowlast Then
                Exit For '行数オーバーにつき処理終了
            Else
                Datastr = Datastrs(i).Split(ClmSplit) '貼り付け区分を列ごとにdatastr()へ格納
                For ii = 0 To (Datastr.Length - 1) '貼り付け区分内の列を順に処理
                    j = Jnum + ii
                    'loop over columns
                    If j <= ColumnLast And j > 0 Then
                        DataGrid1(j, RowCheck).Value = Datastr(ii)
                    End If
                Next
            End If
        Next
        DataGrid1.CurrentCell = DataGrid1.Item(Jnum, Inum)
    End Sub

    '*************************************************************************
    '  メイン・ルーチン   
    ' 
    '*************************************************************************
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Stores the current material, then either moves to the next one with the cursor reset or,
        ' after the last, hands over to AnIsoTDat1 and closes this form.
        If Not RouCheck() Then Exit Sub                         ' 密度が数値でなければ格納しない
        MDatStore(KSmat)        ' データを配列に格納

        If KSmat = Nmat Then    ' 全てのデータが入力されている場合
            Dim Infm As AnIsoTherm.AnIsoTDat1
            Infm = New AnIsoTherm.AnIsoTDat1()
            Infm.Show()
            Me.Close()

        Else
            KSmat = KSmat + 1   ' 材料番号をインクリメント
            Inum = 0            ' 現在の行番号をリセット
            Jnum = 0            ' 現在の列番号をリセット
            MDatDisp(KSmat)     ' データ表示
        End If

    End Sub

    ''' <summary>
    ''' Returns to AnIsoTDat1 without storing the screen, so edits to the shown material do not
    ''' reach the arrays.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Infm As AnIsoTherm.AnIsoTDat1
        Infm = New AnIsoTherm.AnIsoTDat1()
        Infm.Show()
        Me.Close()

    End Sub

    Private Sub AnIsoTDat4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        KSmat = 1               ' 材料番号の設定
        MDatDisp(1)             ' 材料データの初期表示

    End Sub

    Private Sub DataGrid1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGrid1.KeyDown
        ' Ctrl+V goes through PasteTreat so delimited text spreads over several cells; CancelEdit
        ' first drops the edit the key may have started. Every key press, paste or not, sets
        ' KdataChange.
        If (e.Modifiers And Keys.Control) = Keys.Control Then
            If e.KeyCode = Keys.V Then
                DataGrid1.CancelEdit()      ' Mono の編集開始による貼り付けを取り消す
                PasteTreat()

            End If
        End If
        KdataChange = 1
    End Sub

    Private Sub DataGrid1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp
        KdataChange = 1
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Copies the selected grid cells, which PasteTreat can later read back as tab-separated
        ' text.
        Clipboard.SetDataObject(DataGrid1.GetClipboardContent())
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        PasteTreat()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Undoes the last paste as long as the same material is still displayed.
        CancelTreat()
    End Sub

End Class
