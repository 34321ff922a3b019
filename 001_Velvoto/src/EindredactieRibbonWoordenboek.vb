Partial Public Class EindredactieRibbon

    ''' <summary>
    ''' Adds the dictionary file from the add-in's data folder to Word's custom dictionaries. A
    ''' failure is logged and shown.
    ''' </summary>
    Private Sub WoordenboekImporteren(ByVal BestandsnaamParam As String)
        Try
            Globals.ThisAddIn.Application.CustomDictionaries.Add(IO.Path.Combine(instellingenfolderpad, BestandsnaamParam))
        Catch ex As Exception
            Foutlogger.Loggen(ex)
            MessageBox.Show(My.Resources.WoordenboekImporterenMisluktString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
