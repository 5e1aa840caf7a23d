' Enables or disables the form's siren check boxes to match a set of exclusive flags: a tone's
' boxes are disabled while its flag is True and enabled while it is False. SirenState only reads
' the flags and writes control state, so it has to run again after a flag changes. For the hi-low
' group, later checks override earlier ones.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each paired flag is tested against True and then False, so its boxes end up matching the
    ''' flag whatever their earlier state was. exclusiveUHiLow and exclusiveUUHiLow have only True
    ''' branches, so they can disable boxes but never enable them.
    ''' </summary>
    Public Sub SirenState()
        ' One wail flag governs three boxes together: the plain, Unitrol and coast-down variants.
        If exclusiveWail = True Then
            cbWail.Enabled = False
            cbUnitrolWail.Enabled = False
            cbWailCoastDown.Enabled = False

        End If
        If exclusiveWail = False Then
            cbWail.Enabled = True
            cbUnitrolWail.Enabled = True
            cbWailCoastDown.Enabled = True

        End If
        If exclusiveYelp = True Then
            cbYelp.Enabled = False
            cbUnitrolYelp.Enabled = False
            cbYelpCoastDown.Enabled = False

        End If
        If exclusiveYelp = False Then
            cbYelp.Enabled = True
            cbUnitrolYelp.Enabled = True
            cbYelpCoastDown.Enabled = True
        End If
        If exclusivePriority = True Then
            cbPriority.Enabled = False

        End If
        If exclusivePriority = False Then
            cbPriority.Enabled = True

        End If
        ' exclusiveHiLow = False enables the three hi-low boxes before the two Unitrol flags disable
        ' theirs again, so plain hi-low is disabled by any of the three flags, while each Unitrol
        ' hi-low box follows only its own flag and exclusiveHiLow.
        If exclusiveHiLow = True Then
            cbHiLow.Enabled = False
            cbUnitrolHiLo.Enabled = False
            cbUnitrolUltraHiLo.Enabled = False

        End If
        If exclusiveHiLow = False Then
            cbHiLow.Enabled = True
            cbUnitrolHiLo.Enabled = True
            cbUnitrolUltraHiLo.Enabled = True

        End If
        ' With exclusiveHiLow False and exclusiveUHiLow True, cbHiLow and cbUnitrolHiLo are
        ' enabled just above and then disabled here, while cbUnitrolUltraHiLo stays enabled.
        If exclusiveUHiLow = True Then
            cbUnitrolHiLo.Enabled = False
            cbHiLow.Enabled = False
        End If
        If exclusiveUUHiLow = True Then
            cbUnitrolUltraHiLo.Enabled = False
            cbHiLow.Enabled = False
        End If
        If exclusiveFut = True Then
            cbFutura.Enabled = False
        End If
        If exclusiveFut = False Then
            cbFutura.Enabled = True
        End If
        If exclusiveHetro = True Then
            cbUnitrolHetro.Enabled = False
        End If
        If exclusiveHetro = False Then
            cbUnitrolHetro.Enabled = True
        End If
        If exclusiveAirHorn = True Then
            cbAirHorn.Enabled = False
            cbUnitrolAirHorn.Enabled = False
        End If
        If exclusiveAirHorn = False Then
            cbAirHorn.Enabled = True
            cbUnitrolAirHorn.Enabled = True
        End If
        ' The manual tone and its coast-down box always share one state.
        If exclusiveMan = True Then
            cbManual.Enabled = False
            cbManualCoastDown.Enabled = False
        End If
        If exclusiveMan = False Then
            cbManual.Enabled = True
            cbManualCoastDown.Enabled = True
        End If
        ' Radio and standby each map to a single box, with no overlap with the other groups.
        If exclusiveRadio = True Then
            cbRadio.Enabled = False
        End If
        If exclusiveRadio = False Then
            cbRadio.Enabled = True
        End If
        If exclusiveStandBy = True Then
            cbStandBy.Enabled = False
        End If
        If exclusiveStandBy = False Then
            cbStandBy.Enabled = True
        End If
    End Sub


End Class
