Public Class Conversies
    <Fact>
    Public Sub ConverteerOpsommingZetCodesRondDeLijst()
        Openen("<document><body><p>Mee:</p><p list=""bullet"">een slaapzak</p><p list=""bullet"">stevige schoenen</p><p>Einde</p></body></document>")
        Selecteren("een slaapzak" & vbCr & "stevige schoenen" & vbCr)
        Klik("ConverteerOpsommingButton")
        Assert.Contains("<opsomming>" & vbCr & "- Een slaapzak" & vbCr & "- Stevige schoenen" & vbCr & "<einde opsomming>", Verhaal())
    End Sub
End Class

Public Class Opzoekingen
    <Fact>
    Public Sub GoogleOpentDeZoekUrlMetHetGeselecteerdeWoord()
        Openen("Een zin met kampvuur erin.")
        Selecteren("kampvuur")
        Klik("GoogleButton", DialogResult.OK)
        Assert.Equal(String.Format(Velvoto.My.Resources.WebOpzoekingUrl.Google, "kampvuur"), OpgezochteUrl())
    End Sub
End Class
