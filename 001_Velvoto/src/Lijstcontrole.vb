' Checks a phrase selected in Word against a word list stored as a text file in the settings
' folder, and offers to replace it. SelectieControleren drops a trailing paragraph mark or space
' from the selection and accepts the phrase if it equals a whole list line. Otherwise it searches
' the list for lines containing the phrase's last word and asks before replacing.
Imports Microsoft.Office.Interop
Imports System.IO
Public Class Lijstcontrole


    Sub SelectieControleren(ByVal LijstnaamParam As String)

        'de tekst converteren volgens een lijstje in de instellingenfolder

        Dim Selectie As Word.Selection = Globals.ThisAddIn.Application.Selection

        ' Only one trailing character is dropped, so a selection ending in two spaces keeps one;
        ' the later Trim calls absorb it.
        If (Microsoft.VisualBasic.Right(Selectie.Text, 1) = vbCr) _
            Or (Microsoft.VisualBasic.Right(Selectie.Text, 1) = Chr(32)) Then
            Selectie.MoveLeft(Word.WdUnits.wdCharacter, 1, Word.WdMovementType.wdExtend)
        End If


        'De lijst lezen

        Dim Instellingenbestandpad = System.IO.Path.Combine(EindredactieRibbon.instellingenfolderpad, LijstnaamParam)

        ' A missing list file ends the method silently.
        If IO.File.Exists(Instellingenbestandpad) Then

            Dim Instellingen() As String = IO.File.ReadAllLines(Instellingenbestandpad)

            ' The selection is lowercased but list lines are not, so only lowercase list lines can
            ' match exactly.
            If Instellingen.Contains(Trim(Selectie.Text.ToLower)) Then
                MessageBox.Show("Die formulering komt voor in het lijstje, dus dat mag zo blijven staan!")
            Else


                Dim RecentsteWoord As String 'het recentste woord van de selectie
                Dim WoordenAlsArray() As String


                'De selectie opdelen in een array van woorden
                WoordenAlsArray = Selectie.Text.Trim.ToLower.Split(" "c)

                For Each LijstString As String In Instellingen
                    RecentsteWoord = WoordenAlsArray(WoordenAlsArray.Length - 1)
                    ' For 'de helft van' the words are de, helft, van, so 'helft' is searched
                    ' instead of the trailing 'van'.
                    If RecentsteWoord = "van" AndAlso WoordenAlsArray.Length > 1 Then
                        RecentsteWoord = WoordenAlsArray(WoordenAlsArray.Length - 2)
                    End If

                    ' InStr matches substrings case-sensitively, so 'tel' also hits a line
                    ' containing 'hotel'. The first line the user accepts wins, and answering No
                    ' moves on to the next line.
                    If InStr(LijstString, RecentsteWoord) > 0 Then
                        If MessageBox.Show(String.Format("Het woord '{0}' komt voor in '{1}'." & _
                                                         " Wil je de selectie daardoor vervangen?", RecentsteWoord, LijstString) _
                                           , My.Resources.VraagString _
                                           , MessageBoxButtons.YesNo _
                                           , MessageBoxIcon.Question _
                                           , MessageBoxDefaultButton.Button1 _
                                           ) = Windows.Forms.DialogResult.Yes Then
                            Selectie.Text = LijstString
                            With Selectie.Range
                                .Case = Word.WdCharacterCase.wdTitleSentence
                            End With
                            Exit Sub
                        End If

                    End If
                Next 'volgende regel uit de lijst

            End If 'Instellingen.Contains...

        End If


    End Sub


End Class
