''' <summary>
''' Estimates time from a character count: minutes are the count divided by the
''' TaalcorrectieTekensPerMinuut setting, and the hour text is minutes/60 to one decimal with a dot,
''' e.g. 12000 at 1000 gives "0.2h".
''' </summary>
Module Taalcorrectie


    Public Function GeschatteTaalcorrectietijdOphalen(aantalTekens As Integer) As Decimal
        Dim tijdInMinuten As Decimal = CDec(aantalTekens / My.Settings.TaalcorrectieTekensPerMinuut)
        Return tijdInMinuten
    End Function

    Public Function GeschatteTaalcorrectietijdUurnotatieOphalen(aantaltekens As Integer) As String
        Dim tijdinUren As Decimal = GeschatteTaalcorrectietijdOphalen(aantaltekens) / 60
        Dim dieuurAfgerond As String = Decimal.Round(tijdinUren, 1).ToString
        Return Replace(dieuurAfgerond, ",", ".") & "h"
    End Function

End Module
