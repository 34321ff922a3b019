' Stand-in for Word (Microsoft.Office.Interop.Word): Word cannot run here.
Namespace Microsoft.Office.Interop.Word
    Public Class Application
    End Class
End Namespace
