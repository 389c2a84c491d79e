''' <summary>
''' Wizard form whose button asks its MDI parent window to switch to the esCrearAsignaciones step.
''' </summary>
Public Class frmWizard

    Private Sub DormevanButtonTrip1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DormevanButtonTrip1.Click
        ' Throws if the MDI parent is not an MDITS2, or fails on the next line if there is no
        ' parent.
        Dim Handler As MDITS2 = CType(Me.MdiParent, MDITS2)
        Handler.ShowStep(MDITS2.eSteps.esCrearAsignaciones)
    End Sub
End Class
