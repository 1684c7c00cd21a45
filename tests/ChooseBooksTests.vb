<Collection("Program")>
Public Class ChooseBooksTests
    <Fact>
    Public Sub NewVersionTakesExactCountsAndOneEditionOfABook()
        Dim otherEditionChecked As Boolean = True
        Dim otherEditionColor As Drawing.Color
        Fresh()
        SignIn("new@example.com", "secret")
        ChooseMode(False)
        ' The first two OK presses are refused, giving the optional-count message and then the
        ' exact-total one; the third is accepted.
        [When](Of frmLanguage)(Sub(f)
                                   Tick(f.myStandardAra, 0)
                                   Tick(f.myStandardEng, 0)
                                   otherEditionChecked = f.myStandardEng.Items(0).Checked
                                   otherEditionColor = f.myStandardEng.Items(0).ForeColor
                                   f.btnOK.PerformClick()
                                   Tick(f.myOptionalEng, 0)
                                   Tick(f.myOptionalAra, 0)
                                   f.btnOK.PerformClick()
                                   Tick(f.myStandardEng, 1)
                                   f.btnOK.PerformClick()
                               End Sub)
        Start()
        Assert.False(otherEditionChecked)
        Assert.Equal(Drawing.Color.Gray, otherEditionColor)
        Assert.Equal({"الرجاء اختيار العدد الصحيح من الكتب الاختيارية" & vbCr & "Please select the correct number of optional books",
                      "الرجاء اختيار 3 كتب بالتحديد" & vbCr & "Please select 3 books exactly"}, Messages)
        Assert.Contains("savechosenbooks: userid=101; books=1,4,6", ServiceLog)
    End Sub

    <Fact>
    Public Sub OldVersionTakesExactlyTheAllowedNumber()
        Dim otherEditionChecked As Boolean = True
        Fresh()
        SignIn("old@example.com", "secret")
        ChooseMode(False)
        [When](Of frmBookList)(Sub(f)
                                   Tick(f.myLVAra, 0)
                                   Tick(f.myLVEng, 0)
                                   otherEditionChecked = f.myLVEng.Items(0).Checked
                                   ' Only two books are ticked at the first OK, so it is refused;
                                   ' the third tick, English item 2, lets the second OK pass.
                                   Tick(f.myLVAra, 1)
                                   f.btnOK.PerformClick()
                                   Tick(f.myLVEng, 2)
                                   f.btnOK.PerformClick()
                               End Sub)
        Start()
        Assert.False(otherEditionChecked)
        Assert.Equal({"الرجاء اختيار 3 كتب بالتحديد" & vbCr & "Please select 3 books exactly"}, Messages)
        Assert.Contains("savechosenbooks: userid=102; books=1,3,6", ServiceLog)
    End Sub
End Class
