' nalezy and tylko_cyfry, which both programs' NIP combs rest on.
Public Class PomocniczeTesty
    <Fact>
    Public Sub Nalezy_szuka_tekstu_w_tekscie()
        Assert.True(Wywolaj(ModulVatue, "nalezy", "PODATNIK", "PODATNIK VAT"))
        Assert.True(Wywolaj(ModulVatue, "nalezy", "9", "0123456789"))
        Assert.True(Wywolaj(ModulVatue, "nalezy", "", "abc"))
        Assert.False(Wywolaj(ModulVatue, "nalezy", "-", "0123456789"))
        Assert.False(Wywolaj(ModulVatue, "nalezy", "abcd", "abc"))
    End Sub

    <Fact>
    Public Sub Tylko_cyfry_zostawia_cyfry()
        Assert.Equal("1234567890", Wywolaj(ModulVatue, "tylko_cyfry", "PL 123-456-78-90"))
        ' Nothing goes inside an Object array so the ParamArray passes it as one argument rather
        ' than as a null array; Len(Nothing) is 0, so the loop never runs.
        Assert.Equal("", Wywolaj(ModulVatue, "tylko_cyfry", New Object() {Nothing}))
        ' The same digits-only result is expected from jpk_vat7's own copy on glowna, called
        ' directly.
        Assert.Equal("1234567890", New jpk_vat7.glowna().tylko_cyfry("PL 123-456-78-90"))
    End Sub
End Class
