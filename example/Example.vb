''' <summary>
''' Example.exe language iconset key...: prints each key's message before and after language(language),
''' then fills an ImageList from the default icon set and from iconset.
''' </summary>
Module Example
    Sub Main(ByVal args As String())
        Dim texts As New Localization.PelriRel.MsgTexts
        printMessages(texts, args)
        texts.language(args(0))
        printMessages(texts, args)

        Dim icons As New Localization.PelriRel.IconSet
        printIcons(icons, "default")
        icons.CurrentIconSet = args(1)
        printIcons(icons, args(1))
    End Sub

    Sub printMessages(ByVal texts As Localization.PelriRel.MsgTexts, ByVal args As String())
        For i As Integer = 2 To args.Length - 1
            System.Console.WriteLine(args(i) & ": " & texts.getMessage(args(i)))
        Next
    End Sub

    Sub printIcons(ByVal icons As Localization.PelriRel.IconSet, ByVal setName As String)
        Dim IL As New System.Windows.Forms.ImageList
        icons.fillImageList(IL)
        System.Console.WriteLine(setName & ": " & IL.Images.Count & " images, ICO_NEW " & icons.getIcon("ICO_NEW").Size.ToString())
    End Sub
End Module
