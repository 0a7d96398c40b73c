Partial Public Class frmMods

    ' Placeholders: filled by the issue "frmMods: the mod check boxes that have no handler".
    Public Sub chkITSSRemoveDeathPenalty_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Public Sub chkBmanShowPetDamage_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Public Sub chkDortadorFlyingBodies_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Public Sub chkDortadorShowDamage_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Public Sub chkITEJFuddRNGFix_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Public Sub chkITRavenChestItems_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

End Class
