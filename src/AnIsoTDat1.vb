Partial Public Class AnIsoTDat1

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    '*************************************************************************
    '  配列を材料数・区分数に合わせて作り直す（入力済みの値は残す）
    '  ReDimMat
    '*************************************************************************
    Private Function ReDimMat(ByVal Src(,) As Single, ByVal Ndiv As Integer) As Single(,)
        ' Only the overlap of the old and new sizes is copied; with a 2-by-3 Src, Nmat 3 and Ndiv
        ' 2, entries (1..2, 1..2) are kept, material 3 starts at zero and old column 3 is dropped.
        Dim Dst(Nmat, Ndiv) As Single
        Dim k, i As Integer

        ' Src is Nothing before the first sizing, which gives all zeros.
        If Not Src Is Nothing Then
            For k = 1 To Math.Min(Nmat, UBound(Src, 1))
                For i = 1 To Math.Min(Ndiv, UBound(Src, 2))
                    Dst(k, i) = Src(k, i)
                Next
            Next
        End If
        Return Dst
    End Function

    Private Sub AnIsoTDat1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim k As Integer

        ' With NMdiv(1)=3 and NMdiv(2)=2 the box shows "3,2", the form that Button1_Click splits.
        TextBox1.Text = ""      ' 現在の区分数の表示
        For k = 1 To Nmat
            If k > 1 Then TextBox1.Text += ","
            TextBox1.Text += CStr(NMdiv(k))
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Divs() As String = TextBox1.Text.Split(","c)    ' 材料ごとの区分数
        Dim k, Ndiv As Integer

        Nmat = Divs.Length      ' 材料数
        ReDim NMdiv(Nmat)
        ' NMdiv is rebuilt from the text, while Preserve keeps the densities already entered.
        ReDim Preserve Rou(Nmat)
        For k = 1 To Nmat
            NMdiv(k) = CInt(Divs(k - 1))
            ' Ndiv becomes the largest count, so "3,2" gives 3, and the shared second bound fits
            ' every material.
            Ndiv = Math.Max(Ndiv, NMdiv(k))
        Next
        ' Must run after Nmat is set, because ReDimMat reads it.
        Cspec = ReDimMat(Cspec, Ndiv)
        RlamdaX = ReDimMat(RlamdaX, Ndiv)
        RlamdaY = ReDimMat(RlamdaY, Ndiv)
        RlamdaZ = ReDimMat(RlamdaZ, Ndiv)
        TempMat = ReDimMat(TempMat, Ndiv)

        Dim Infm As AnIsoTherm.AnIsoTDat4
        Infm = New AnIsoTherm.AnIsoTDat4()
        Infm.Show()
        Me.Close()

    End Sub

End Class
