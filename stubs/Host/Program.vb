' The host example: does Word's part. Start: mono Host.exe <add-in dll> <document>
Imports System.IO
Imports System.Reflection

Public Module Program
    <STAThread>
    Public Sub Main(ByVal args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("Gebruik: mono Host.exe <add-in.dll> <document>")
            Environment.Exit(2)
        End If
        System.Windows.Forms.Application.EnableVisualStyles()
        Dim app As New Microsoft.Office.Interop.Word.Application()
        app.Documents.Open(Path.GetFullPath(args(1)))
        Dim starter As AddInStarter
        Try
            starter = AddInStarter.Start(Assembly.LoadFrom(Path.GetFullPath(args(0))), app)
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "Add-in niet gestart")
            Environment.Exit(1)
            Return
        End Try
        System.Windows.Forms.Application.Run(New HostForm(starter))
    End Sub
End Module
