''' <summary>
''' Counts the words of the active Word document, shows them most frequent first in a topmost
''' window, and highlights the selected word in the document. Loading and the recount button both
''' run TellingUitvoeren, which rebuilds the table and wraps it in a DataView. The radio buttons
''' only swap that view's RowFilter, so they have no effect before the first count. Grid selection
''' and closing clear the highlights through the one shared Word Selection.
''' </summary>
Public Class WoordentellingVenster

    ''' <summary>
    ''' DataView expression that hides words of three characters or fewer, so "kan" is hidden while
    ''' "kunt" stays.
    ''' </summary>
    Private Const KLEINEWOORDENFILTER As String = "len(Woord) > 3"
    ''' <summary>
    ''' The % on both sides matches "chiro" anywhere inside the word, not only as a whole word.
    ''' </summary>
    Private Const CHIROFILTER As String = "Woord LIKE '%chiro%'"
    Private Const PASSIVITISFILTER As String = "Woord IN ('worden', 'geworden', 'word', 'wordt', 'werd', 'werden')"
    Private Const TWIJFELSTIJLFILTER As String = "Woord IN ('kunnen', 'kan', 'kunt', 'kun', 'gekund', 'eventueel', 'misschien', 'mogelijk')"

    ''' <summary>
    ''' Taken once when the form is built; every highlight and clear call uses this same Selection
    ''' object.
    ''' </summary>
    Private ReadOnly selectie As Microsoft.Office.Interop.Word.Selection = Globals.ThisAddIn.Application.Selection
    Private tabel As DataTable
    Private dv As DataView

#Region " Evenementen "

    Private Sub WoordentellingVenster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TellingUitvoeren()
        'Dit formulier bovenaan in het scherm zetten
        Me.TopMost = True
        'Eerst de kleine woorden tonen
        Me.KleineWoordenRadioButton.Checked = True
    End Sub

    Private Sub KleineWoordenRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KleineWoordenRadioButton.CheckedChanged
        ' CheckedChanged also fires on the button being unchecked, so only the newly checked
        ' button sets the filter.
        If dv IsNot Nothing AndAlso KleineWoordenRadioButton.Checked Then
            dv.RowFilter = KLEINEWOORDENFILTER
        End If
    End Sub

    Private Sub DortatraRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DortatraRadioButton.CheckedChanged
        If dv IsNot Nothing AndAlso DortatraRadioButton.Checked Then
            dv.RowFilter = CHIROFILTER
        End If
    End Sub

    Private Sub WordenRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordenRadioButton.CheckedChanged
        If dv IsNot Nothing AndAlso WordenRadioButton.Checked Then
            dv.RowFilter = PASSIVITISFILTER
        End If
    End Sub

    Private Sub TwijfelstijlRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TwijfelstijlRadioButton.CheckedChanged
        If dv IsNot Nothing AndAlso TwijfelstijlRadioButton.Checked Then
            dv.RowFilter = TWIJFELSTIJLFILTER
        End If
    End Sub

    Private Sub WoordenDataGridView_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        'Eerst alle vorige selecties verwijderen
        selectie.Find.ClearHitHighlight()
        'Dan het eerste geselecterde woord opzoeken in het Word doc
        If DataGridView1.SelectedRows.Count = 1 Then
            ' Lets the search wrap around, so matches before the cursor position are highlighted
            ' too.
            selectie.Find.Wrap = Microsoft.Office.Interop.Word.WdFindWrap.wdFindContinue
            Dim c As DataGridViewCell = DataGridView1.SelectedRows.Item(0).Cells(0)
            selectie.Find.HitHighlight(c.Value)
        End If
    End Sub

    Private Sub HertellenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HertellenButton.Click
        TellingUitvoeren()
    End Sub

    Private Sub Afsluiten(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closing
        'De highlights eventjes verwijderen
        selectie.Find.ClearHitHighlight()
    End Sub

#End Region

#Region " Methodes "

    Private Sub TellingUitvoeren()
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        tabel = Eindredactie.WoordenTellen()
        ' Keeps the filter of the view it replaces (none at the first count), sorted by Aantal
        ' descending so the most frequent words come first.
        dv = New DataView(tabel, If(dv Is Nothing, String.Empty, dv.RowFilter), "Aantal DESC", DataViewRowState.CurrentRows)
        DataGridView1.DataSource = dv
        ' The total is Word's own word count for the active document.
        Label1.Text = My.Resources.WoordentellingConcatString & Globals.ThisAddIn.Application.ActiveDocument.Words.Count
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

#End Region

End Class
