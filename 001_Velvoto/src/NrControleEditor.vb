' Normalizes a phone number selected in the Word document and looks it up in an XML file of known
' numbers. On load, the form trims the selection, rewrites separators and writes the cleaned text
' back into the document. It then passes the text to NrControleren, which strips all separators
' and compares it with the stored space-free numbers. Each branch shows a message box and closes
' the form.
Imports System.IO
Imports Word = Microsoft.Office.Interop.Word

Public Class NrControleEditor
    Inherits System.Windows.Forms.Form

    Private Const BESTANDSNAAM As String = "Controlegegevens.xml"

    Private instellingenpad As String

    Private Sub NrControleEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' NrControleren reads this path, so it must be set before the lookup runs.
        instellingenpad = Path.Combine(EindredactieRibbon.instellingenfolderpad, BESTANDSNAAM)

        Dim uittrekgegevens As String

        Dim tekst As String = Trim$(Globals.ThisAddIn.Application.Selection.Text)

        ' A selection that is empty or only a paragraph mark is rejected.
        If Not tekst = vbCr And Not tekst = String.Empty Then

            'overbodige spaties verwijderen
            While Strings.Right(tekst, 1) = vbCr Or Strings.Right(Globals.ThisAddIn.Application.Selection.Text, 1) = " "
                ' Shrinks the selection one character from the right while it ends in a paragraph
                ' mark or a space.
                Globals.ThisAddIn.Application.Selection.MoveLeft(Word.WdUnits.wdCharacter, 1, Word.WdMovementType.wdExtend)
                tekst = Trim$(Globals.ThisAddIn.Application.Selection.Text)
            End While

            tekst = Replace(tekst, ".", " ")
            tekst = Replace(tekst, "/", "-")

            ' For international numbers, "+32 (0)9/123.45.67" becomes "+32 9 123 45 67".
            If InStr(tekst, "+") > 0 Then
                tekst = Replace(tekst, "(0)", "")
                tekst = Replace(tekst, "-", " ")
            End If

            ' The document text is replaced even when the lookup later finds no match.
            Globals.ThisAddIn.Application.Selection.Text = tekst

            Try
                uittrekgegevens = NrControleren(tekst)

                ' FirstOrDefault gives Nothing on no match, and in VB Nothing equals String.Empty,
                ' so that case goes to the Else branch.
                If Not uittrekgegevens = String.Empty Then

                    If MessageBox.Show(uittrekgegevens, My.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    End If

                Else
                    If MessageBox.Show(My.Resources.GeenGekendNrFout, My.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
                        Me.Close()
                    End If
                End If

            Catch ex As Exception

                If MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
                    Me.Close()
                End If
            End Try

        Else

            If MessageBox.Show(My.Resources.FragmentSelectieFoutString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
                Me.Close()
            End If

        End If
    End Sub

    Private Function NrControleren(ByVal tekst As String) As String

        Dim tekstString As String
        ' Drops the trunk zero, so "+32 9 123 45 67" ends up as the key "+3291234567".
        tekstString = Replace(tekst, "+32(0)", "+32 ")
        tekstString = Replace(tekstString, "+32 (0)", "+32 ")
        tekstString = Replace(tekstString, "(", "")
        tekstString = Replace(tekstString, ")", "")
        tekstString = Replace(tekstString, " ", "")
        tekstString = Replace(tekstString, "-", "")

        Dim nummers As New ControlegegevensDataSet
        ' The file is reread on every call; a read failure propagates to the Catch in Load.
        nummers.ReadXml(instellingenpad)

        Return (From rij In nummers.Nummer Where rij.NrZonderSpaties = tekstString Select rij.Beschrijving).FirstOrDefault

    End Function
End Class
