''' <summary>
''' Checks IconSet against the default set and named sets: lookups by key, how many images
''' fillImageList adds, and failure on a set with no resource. Each test builds its own IconSet, so
''' no set choice carries over between tests.
''' </summary>
Public Class IconSetTests
    <Xunit.Fact>
    Public Sub DefaultSetGivesIconsAndBitmap()
        Dim icons As New Localization.PelriRel.IconSet
        Xunit.Assert.Equal(New System.Drawing.Size(16, 16), icons.getIcon("ICO_NEW").Size)
        Xunit.Assert.NotNull(icons.getBitmap("LOGO"))
        Xunit.Assert.Null(icons.getIcon("ICO_NOSUCH"))
        ' Asking getBitmap for an icon key is expected to fail on the cast, so the two lookups are
        ' not interchangeable.
        Xunit.Assert.Throws(Of System.InvalidCastException)(Sub() icons.getBitmap("ICO_NEW"))
    End Sub

    <Xunit.Fact>
    Public Sub FillImageListGivesAnImageForEveryIconType()
        Dim IL As New System.Windows.Forms.ImageList
        Dim icons As New Localization.PelriRel.IconSet
        icons.fillImageList(IL)
        Xunit.Assert.Equal(Localization.PelriRel.IconSet.iconTypes.ICO_PIN_NO + 1, IL.Images.Count)
    End Sub

    <Xunit.Fact>
    Public Sub CurrentIconSetReadsTheSetOnDisk()
        Dim IL As New System.Windows.Forms.ImageList
        Dim icons As New Localization.PelriRel.IconSet
        icons.CurrentIconSet = "Dark"
        Xunit.Assert.Equal(255, icons.getIcon("ICO_PIN_NO").ToBitmap().GetPixel(8, 8).A)
        icons.fillImageList(IL)
        Xunit.Assert.Equal(Localization.PelriRel.IconSet.iconTypes.ICO_PIN_NO + 1, IL.Images.Count)
    End Sub

    <Xunit.Fact>
    Public Sub SetWithoutFileThrows()
        Dim icons As New Localization.PelriRel.IconSet
        icons.CurrentIconSet = "Nosuch"
        ' Assigning the missing set does not throw; the error is expected only at the first
        ' lookup.
        Xunit.Assert.Throws(Of System.Resources.MissingManifestResourceException)(Sub() icons.getIcon("ICO_NEW"))
    End Sub
End Class
