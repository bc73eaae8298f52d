''' <summary>
''' Checks MsgTexts lookups before and after language, for a culture with translations, one without,
''' and a rejected culture name.
''' </summary>
Public Class MsgTextsTests
    <Xunit.Fact>
    Public Sub DefaultLanguageThenLanguageFromDisk()
        Dim texts As New Localization.PelriRel.MsgTexts
        Xunit.Assert.Equal("Open", texts.getMessage("Open"))
        texts.language("de")
        Xunit.Assert.Equal("Öffnen", texts.getMessage("Open"))
    End Sub

    <Xunit.Fact>
    Public Sub LanguageWithoutFileGivesASpace()
        Dim texts As New Localization.PelriRel.MsgTexts
        texts.language("fr")
        ' Without translations the result is a single space, not the key itself.
        Xunit.Assert.Equal(" ", texts.getMessage("Open"))
    End Sub

    <Xunit.Fact>
    Public Sub RejectedCultureKeepsMessagesInUse()
        Dim texts As New Localization.PelriRel.MsgTexts
        texts.language("de")
        Xunit.Assert.Throws(Of System.Globalization.CultureNotFoundException)(Sub() texts.language("no such culture"))
        ' The failed call leaves the German messages in place.
        Xunit.Assert.Equal("Beenden", texts.getMessage("Exit"))
    End Sub
End Class
