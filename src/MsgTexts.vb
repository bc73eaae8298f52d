''' <summary>
''' Reads message strings by key, from the embedded Messages resources at first and, after language
''' runs, from files with base name Messages.&lt;lang&gt; under Resources\Messages. language also
''' sets both cultures of the current thread.
''' </summary>
Public Class MsgTexts
    Public rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("Messages", System.Reflection.Assembly.GetExecutingAssembly)
    Public messageFileName As String = "Messages"

    Function language(ByVal lang As String)
        With System.Threading.Thread.CurrentThread
            .CurrentUICulture = New System.Globalization.CultureInfo(lang)
            .CurrentCulture = .CurrentUICulture
        End With
        rm = rm.CreateFileBasedResourceManager(messageFileName & "." & lang, System.Windows.Forms.Application.StartupPath & "\Resources\Messages", Nothing)
    End Function

    Function getMessage(ByVal message As String) As String
        Try
            getMessage = rm.GetString(message)
        Catch ex As Exception
            ' Any lookup exception yields one space; a key that is merely missing returns Nothing
            ' instead.
            getMessage = " "
        End Try
    End Function

End Class
