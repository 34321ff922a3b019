''' <summary>
''' Appends an exception report to a text log in the user's roaming application-data folder. Loggen
''' builds the fixed path and passes it with the exception to NaarLogBestandSchrijven. That method
''' writes a dated block with the type, message, stack trace, target site and source, plus a second
''' block for an inner exception when there is one.
''' </summary>
Module Foutlogger

    Public Sub Loggen(ex As Exception)
        Dim appDataFolder As Environment.SpecialFolder = Environment.SpecialFolder.ApplicationData
        ' StreamWriter creates a missing log file but not a missing folder, so this subfolder must
        ' already exist.
        Dim foutlogpad As String = Environment.GetFolderPath(appDataFolder) & "\Garnolio\foutlog.txt"
        NaarLogBestandSchrijven(foutlogpad, ex)
    End Sub

    Private Sub NaarLogBestandSchrijven(ByVal PadParam As String, ByVal FoutParam As Exception)

        ' True opens the file in append mode, so each call adds a block after earlier ones.
        Using StreamSchrijver As New IO.StreamWriter(PadParam, True)
            With StreamSchrijver
                .WriteLine("------------------------")
                .WriteLine(DateTime.Now.ToString())
                .WriteLine("------------------------")
                .WriteLine("Exception zelf")
                .WriteLine("------------------------")
                .WriteLine(String.Format("Type exception:{0}{1}", vbTab, FoutParam.GetType().ToString))
                .WriteLine(String.Format("Message:{0}{1}", vbTab, FoutParam.Message))
                .WriteLine(String.Format("Stacktrace:{0}{1}", vbTab, FoutParam.StackTrace))
                .WriteLine(String.Format("TargetSite:{0}{1}", vbTab, FoutParam.TargetSite?.Name))
                .WriteLine(String.Format("Source:{0}{1}", vbTab, FoutParam.Source))
                .WriteLine("------------------------")
                If FoutParam.InnerException IsNot Nothing Then

                    .WriteLine("InnerException")
                    .WriteLine("------------------------")
                    ' Only the direct inner exception gets its own block; deeper ones show up only
                    ' inside this ToString text.
                    .WriteLine(String.Format("InnerException:{0}{1}", vbTab, FoutParam.InnerException.ToString))
                    .WriteLine(String.Format("InnerExceptionMessage:{0}{1}", vbTab, FoutParam.InnerException.Message))
                    .WriteLine(String.Format("InnerException StackTrace:{0}{1}", vbTab, FoutParam.InnerException.StackTrace))
                    .WriteLine(String.Format("InnerException TargetSite:{0}{1}", vbTab, FoutParam.InnerException.TargetSite?.ToString))
                    .WriteLine("------------------------")
                End If
                .Close()
            End With
        End Using
    End Sub

End Module
