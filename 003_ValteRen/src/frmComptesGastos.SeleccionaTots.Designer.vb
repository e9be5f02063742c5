Partial Class frmComptesGastos
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnFiltratgeMultipleCompteServeisProfessionalsIndependents As Button
    Friend WithEvents btnFiltratgeMultipleCompteAltresTributs As Button
    Friend WithEvents btnFiltratgeMultipleCompteReparacionsIConservacio As Button
    Friend WithEvents btnFiltratgeMultipleCompteAjudes As Button
    Friend WithEvents btnFiltratgeMultipleCompteViatgesIEstancies As Button
    Friend WithEvents btnFiltratgeMultipleCompteInversio As Button
    Friend WithEvents pnlCompteAltresTributs As Panel
    Friend WithEvents btnGuardarCompteAltresTributs As Button
    Friend WithEvents chkListBoxComptesAltresTributs As CheckedListBox
    Friend WithEvents pnlCompteReparacionsIConservacio As Panel
    Friend WithEvents btnGuardarCompteReparacionsIConservacio As Button
    Friend WithEvents chkListBoxComptesReparacionsIConservacio As CheckedListBox
    Friend WithEvents pnlCompteAjudes As Panel
    Friend WithEvents btnGuardarCompteAjudes As Button
    Friend WithEvents chkListBoxComptesAjudes As CheckedListBox
    Friend WithEvents pnlCompteViatgesIEstancies As Panel
    Friend WithEvents btnGuardarCompteViatgesIEstancies As Button
    Friend WithEvents chkListBoxComptesViatgesIEstancies As CheckedListBox
    Friend WithEvents pnlCompteInversio As Panel
    Friend WithEvents btnGuardarCompteInversio As Button
    Friend WithEvents chkListBoxComptesInversio As CheckedListBox
    Friend WithEvents chkSeleccionaTotsComptesSousISalaris As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesSeguretatSocial As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesArrendamentServeis As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesArrendamentsICanonsImmobles As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesArrendamentsICanonsEquips As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesSuministres As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesPrimaAssegurances As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesCompraBensIAltresServeis As CheckBox
    Friend WithEvents pnlCompteAprovisionament As Panel
    Friend WithEvents chkSeleccionaTotsComptesAprovisionament As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesInversio As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesPublicitat As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesTreballsRealitzatsAltresEmpreses As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesAmortitzacioImmobilitzatMaterial As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesAltresTributs As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesReparacionsIConservacio As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesAjudes As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesViatgesIEstancies As CheckBox
    Friend WithEvents btnTriaPartida As Button
    Friend WithEvents txtPartida As TextBox
    Friend WithEvents lblAssignaPartida As Label
End Class
