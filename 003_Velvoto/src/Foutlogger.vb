''' <summary>
''' Appends a timestamped report of an exception, and of its direct inner exception if any, to
''' foutlog.txt in the user's roaming application-data folder. Loggen builds the path and passes it
''' to NaarLogBestandSchrijven, which does all the writing; Taalcorrectie.Uitvoeren calls Loggen
''' from its catch block.
''' </summary>
Module Foutlogger

    Public Sub Loggen(ByVal ex As Exception)
        Dim BaseFolderToAppend As Environment.SpecialFolder = Environment.SpecialFolder.ApplicationData
        ' The Chiroredactie folder must already exist, because StreamWriter creates a missing file
        ' but not a missing directory.
        Dim Exceptionpad As String = _
             Environment.GetFolderPath(BaseFolderToAppend) & "\Chiroredactie\" _
           & "foutlog.txt"

        NaarLogBestandSchrijven(Exceptionpad, ex)
    End Sub

    Private Sub NaarLogBestandSchrijven(ByVal PadParam As String, _
                                         ByVal FoutParam As Exception)

        Dim sw As System.IO.StreamWriter
        ' Append mode (True) keeps earlier entries, so each call adds a block to the end of the
        ' file.
        sw = New System.IO.StreamWriter(PadParam, True)

        ' Using closes the writer also when a write throws.
        Using sw
            With sw
                .WriteLine("------------------------")
                .WriteLine(DateTime.Now.ToString())
                .WriteLine("------------------------")
                .WriteLine("Exception zelf")
                .WriteLine("------------------------")
                .WriteLine(String.Format("Type exception:{0}{1}", vbTab, FoutParam.GetType().ToString()))
                .WriteLine(String.Format("Message:{0}{1}", vbTab, FoutParam.Message))
                .WriteLine(String.Format("Stacktrace:{0}{1}", vbTab, FoutParam.StackTrace))
                ' TargetSite can be Nothing, and ?. then yields Nothing, which String.Format
                ' writes as empty text.
                .WriteLine(String.Format("TargetSite:{0}{1}", vbTab, FoutParam.TargetSite?.Name))
                .WriteLine(String.Format("Source:{0}{1}", vbTab, FoutParam.Source))
                .WriteLine("------------------------")
                If Not FoutParam.InnerException Is Nothing Then

                    .WriteLine("InnerException")
                    .WriteLine("------------------------")

                    ' InnerException.ToString already includes the type, message and stack trace,
                    ' plus any deeper inner exceptions.
                    .WriteLine(String.Format("InnerException:{0}{1}", vbTab, FoutParam.InnerException.ToString()))
                    .WriteLine(String.Format("InnerExceptionMessage:{0}{1}", vbTab, FoutParam.InnerException.Message))
                    .WriteLine(String.Format("InnerException StackTrace:{0}{1}", vbTab, FoutParam.InnerException.StackTrace))
                    .WriteLine(String.Format("InnerException TargetSite:{0}{1}", vbTab, FoutParam.InnerException.TargetSite?.ToString()))
                    .WriteLine("------------------------")

                End If

                .Close()
            End With
        End Using

    End Sub
End Module
