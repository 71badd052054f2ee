Imports NorraTro

Public Class DictionaryTests

    <Fact>
    Public Sub EachInterfaceLanguageReadsItsOwnText()
        cDictionary.InsertDictionary()
        ' The Hebrew word is itself the key, so the Hebrew lookup returns it unchanged while the
        ' English and Arabic lookups return that language's own entry.
        Assert.Equal("שמור", cDictionary.SelectValue("שמור", cLanguage.Hebrew))
        Assert.Equal("Save", cDictionary.SelectValue("שמור", cLanguage.English))
        Assert.Equal("حفظ", cDictionary.SelectValue("שמור", cLanguage.Arabic))
        ' A key the dictionary lacks is shown marked.
        Assert.Equal("E_אין כזה", cDictionary.SelectValue("אין כזה", cLanguage.English))
    End Sub
End Class
