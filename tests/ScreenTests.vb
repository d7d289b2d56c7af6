''' <summary>
''' Tests how AnIsoTDat1 and the material screen AnIsoTDat4 pass data through the shared AnIsoTData
''' arrays. Start enters division counts and presses Button1, which sizes the arrays and opens the
''' material screen on material 1, with one grid row per division. On that screen Button1 checks the
''' density, stores the current material and steps to the next one, and the screen closes after the
''' last material. Button2 closes the screen without storing anything.
''' </summary>
Public Class ScreenTests

    <Fact>
    Sub ModelSizeOpensMaterialScreen()
        Dim f4 = Start("3,2")

        Assert.Equal(2, Nmat)
        Assert.Equal(3, NMdiv(1))
        Assert.Equal(2, NMdiv(2))
        Assert.Empty(Application.OpenForms.OfType(Of AnIsoTDat1))
        Assert.Equal("材料番号 1", Ctl(Of Label)(f4, "Label2").Text)
        Assert.Equal(3, CType(Grid(f4).DataSource, DataTable).Rows.Count)
    End Sub

    <Fact>
    Sub MaterialShowsArrays()
        ' Opening and disposing sizes the arrays for one material of two divisions, without
        ' leaving a form open.
        Start("2").Dispose()
        Rou(1) = 1.5
        Cspec(1, 2) = 0.25
        RlamdaX(1, 2) = 3
        RlamdaY(1, 2) = 4
        RlamdaZ(1, 2) = 5
        TempMat(1, 2) = 600

        Dim f4 As New AnIsoTDat4()
        f4.Show()

        Assert.Equal("材料番号 1", Ctl(Of Label)(f4, "Label2").Text)
        Assert.Equal("1.5", Ctl(Of TextBox)(f4, "TextBox1").Text)
        Assert.Equal(2, CType(Grid(f4).DataSource, DataTable).Rows.Count)
        ' Values show with a leading space and no leading zero, so 0.25 shows as .25.
        Assert.Equal(" 2| .25| 3| 4| 5| 600", Row(f4, 1))
    End Sub

    <Fact>
    Sub SetStoresEachMaterialThenReturnsAndKeepsValues()
        Dim f4 = Start("3,2")
        Grid(f4)(1, 2).Value = "0.5"
        Grid(f4)(5, 0).Value = "450"
        Ctl(Of TextBox)(f4, "TextBox1").Text = ""
        Assert.Equal("密度が数値ではありません！", MsgText(AddressOf Ctl(Of Button)(f4, "Button1").PerformClick))
        Assert.Equal("材料番号 1", Ctl(Of Label)(f4, "Label2").Text)

        Ctl(Of TextBox)(f4, "TextBox1").Text = "7.8"

        Ctl(Of Button)(f4, "Button1").PerformClick()
        Assert.Equal(7.8F, Rou(1))
        ' Grid row 2 is division 3, so row i maps to array column i+1, and grid column 5 holds the
        ' upper temperature.
        Assert.Equal(0.5F, Cspec(1, 3))
        Assert.Equal(450.0F, TempMat(1, 1))
        Assert.Equal(1, KdataChange)
        Assert.Equal("材料番号 2", Ctl(Of Label)(f4, "Label2").Text)
        Assert.Equal(2, CType(Grid(f4).DataSource, DataTable).Rows.Count)

        ' The density of material 2 is left as it was, so nothing is flagged.
        KdataChange = 0
        Ctl(Of Button)(f4, "Button1").PerformClick()
        Assert.Equal(0, KdataChange)
        Assert.True(f4.IsDisposed)

        Dim f1 = Opened(Of AnIsoTDat1)()
        Assert.Equal("3,2", Ctl(Of TextBox)(f1, "TextBox1").Text)
        Ctl(Of Button)(f1, "Button1").PerformClick()
        ' Reopening sizes the arrays again through ReDimMat, which keeps the stored values, so
        ' material 1 shows them.
        f4 = Opened(Of AnIsoTDat4)()
        Assert.Equal("7.8", Ctl(Of TextBox)(f4, "TextBox1").Text)
        Assert.Equal(" .5", Grid(f4)(1, 2).Value)
    End Sub

    <Fact>
    Sub BackStoresNothing()
        Dim f4 = Start("2")
        Ctl(Of TextBox)(f4, "TextBox1").Text = "9"
        Grid(f4)(1, 0).Value = "3"

        Ctl(Of Button)(f4, "Button2").PerformClick()

        Assert.True(f4.IsDisposed)
        Opened(Of AnIsoTDat1)()
        Assert.Equal(0.0F, Rou(1))
        Assert.Equal(0.0F, Cspec(1, 1))
    End Sub

End Class
