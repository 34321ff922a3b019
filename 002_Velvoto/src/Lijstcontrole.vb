' Checks whether the current Word selection equals a whole line of a named list file in the
' settings folder, and reports found or not found.
Imports Microsoft.Office.Interop.Word
Imports System.IO
Imports System.Windows.Forms

Public Class Lijstcontrole
    Public Sub SelectieControleren(ByVal LijstnaamParam As String)
        Dim selectie As Selection = Globals.ThisAddIn.Application.Selection
        Dim LijstPad As String = System.IO.Path.Combine(My.Settings.Verbeteringsinstellingenpad, LijstnaamParam)

        ' A missing list file ends the check without any message.
        If File.Exists(LijstPad) Then
            Dim lijst() As String = System.IO.File.ReadAllLines(LijstPad)
            If lijst.Contains(selectie.Text) Then
                MessageBox.Show("Gevonden, goed zo!")
            Else
                MessageBox.Show("Niet gevonden...")
            End If
        End If
    End Sub

End Class
