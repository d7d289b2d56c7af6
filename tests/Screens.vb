' The screens share AnIsoTData and the clipboard, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'*************************************************************************
'  テスト用：画面を開き、部品を名前で取り出し、メッセージを閉じる
'*************************************************************************
Module Screens

    ' Starts as the user does: AnIsoTDat1 with the given segment counts, then 設定.
    Function Start(ByVal counts As String) As AnIsoTDat4
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Nmat = 0
        KdataChange = 0
        Erase NMdiv, Rou, Cspec, RlamdaX, RlamdaY, RlamdaZ, TempMat
        Dim f1 As New AnIsoTDat1()
        f1.Show()
        Ctl(Of TextBox)(f1, "TextBox1").Text = counts
        Ctl(Of Button)(f1, "Button1").PerformClick()
        Return Opened(Of AnIsoTDat4)()
    End Function

    Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).Single()
    End Function

    Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls(name), T)
    End Function

    Function Grid(ByVal f As Form) As DataGridView
        Return Ctl(Of DataGridView)(f, "DataGrid1")
    End Function

    ' The cells of grid row i, joined by "|".
    Function Row(ByVal f As Form, ByVal i As Integer) As String
        Return String.Join("|", Enumerable.Range(0, 6).Select(Function(j) Grid(f)(j, i).Value))
    End Function

    ' Runs act, closes the message box that it shows and returns the box's text.
    Function MsgText(ByVal act As Action) As String
        Dim text As String = Nothing
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                               If box Is Nothing Then Exit Sub
                               t.Stop()
                               text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                               box.Close()
                           End Sub
        t.Start()
        act()
        t.Stop()
        Return text
    End Function

End Module
