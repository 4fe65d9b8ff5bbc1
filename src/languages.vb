' Maps the XML files in the application's lang folder to a saved language key and a display name.
' A file's base name is the key kept in My.Settings.Language, and its first lang_name element is
' the display name. load_language goes from the saved key to the display name. set_language goes
' from the chosen display name back to the key and only updates the setting.
Imports System.IO
Imports System.Xml

Module languages

    Public Active_Language As String ' Lingua salvata nelle opzioni
    Public var_lingua_linguavisualizzata As String

    Public Sub load_language()
        Active_Language = My.Settings.Language

        'dichiarazione del file xml
        Dim doc As XmlDocument = New XmlDocument()

        Dim dir As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(My.Application.Info.DirectoryPath & "\lang", FileIO.SearchOption.SearchTopLevelOnly, "*.xml")

        ' With no XML files, the display name keeps its previous value.
        If dir.Count > 0 Then
            Try
                For a As Integer = 0 To dir.Count - 1
                    doc.Load(dir(a))
                    ' The base name is the settings key, so lang\fr.xml gives fr.
                    Dim filename As String = My.Computer.FileSystem.GetFileInfo(dir(a)).Name.Replace(".xml", "")
                    If Active_Language = filename Then
                        doc.Load(dir(a))
                        var_lingua_linguavisualizzata = doc.GetElementsByTagName("lang_name").Item(0).InnerText
                        Exit For
                    End If
                Next
            Catch ex As Exception
                ' Any exception in the loop lands here and falls back to eng.xml, for example a
                ' file with no lang_name element, where Item(0) is Nothing.
                MessageBox.Show("Cannot load the language. English language will set as default", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                doc.Load(My.Application.Info.DirectoryPath & "\lang\eng.xml")
                var_lingua_linguavisualizzata = "English"
            End Try
        End If
    End Sub

    Public Sub set_language(ByVal SelectedLanguage As String)
        Dim dir As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(My.Application.Info.DirectoryPath & "\lang\", FileIO.SearchOption.SearchTopLevelOnly, "*.xml")
        If dir.Count > 0 Then
            'dichiarazione del file xml
            Dim doc As XmlDocument = New XmlDocument()

            For a = 0 To dir.Count - 1
                doc.Load(dir(a))
                ' This matches by display name, the inverse of load_language. If no file matches,
                ' the saved setting is left unchanged.
                If SelectedLanguage = doc.GetElementsByTagName("lang_name").Item(0).InnerText Then
                    Dim filename As String = My.Computer.FileSystem.GetFileInfo(dir(a)).Name.Replace(".xml", "")
                    My.Settings.Language = filename
                    Exit For
                End If
            Next
        End If
    End Sub
End Module
