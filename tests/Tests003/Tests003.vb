Public Class Conversies
    <Fact>
    Public Sub ConverteerOpsommingZetCodesRondDeLijst()
        Openen("<document><body><p>Mee:</p><p list=""bullet"">een slaapzak</p><p list=""bullet"">stevige schoenen</p><p>Einde</p></body></document>")
        Selecteren("een slaapzak" & vbCr & "stevige schoenen" & vbCr)
        Klik("ConverteerOpsommingButton")
        Assert.Contains("<opsomming>" & vbCr & "- een slaapzak" & vbCr & "- stevige schoenen" & vbCr & "<einde opsomming>", Verhaal())
    End Sub
End Class
