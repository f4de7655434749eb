' Declares the form's shared state: public Decimal amounts, each of the first thirteen paired with
' a SAV counterpart, plus private flags, a message string and references to a start-up window and
' its controls. No field has an initializer, so every Decimal starts at 0, every Boolean at False,
' and the String and control references at Nothing until code assigns them.
Imports System.Data.SqlClient
Imports System.Security.Cryptography

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field from here to pCofAc has a twin with the SAV suffix declared after it; Decimal
    ''' keeps base-10 fractions exact in sums and products.
    ''' </summary>
    Public pOnd3K5 As Decimal
    Public pOnd15 As Decimal
    Public pOnd10 As Decimal
    Public pPan600 As Decimal
    Public pPan700 As Decimal
    Public pBat5K As Decimal
    Public pBat10K As Decimal
    Public pBat15K As Decimal
    Public pCofPv1E1S As Decimal
    Public pCofPv2E2S As Decimal
    Public pCofBat2E1S As Decimal
    Public pCofBat4E3S As Decimal
    Public pCofAc As Decimal
    Public pOnd3K5SAV As Decimal
    Public pOnd10SAV As Decimal
    Public pOnd15SAV As Decimal
    Public pPan600SAV As Decimal
    Public pPan700SAV As Decimal
    Public pBat5KSAV As Decimal
    Public pBat10KSAV As Decimal
    Public pBat15KSAV As Decimal
    Public pCofPv1E1SSAV As Decimal
    Public pCofPv2E2SSAV As Decimal
    Public pCofBat2E1SSAV As Decimal
    Public pCofBat4E3SSAV As Decimal
    Public pCofAcSAV As Decimal
    Public pPrix3G16 As Decimal
    Public pPrix3G25 As Decimal
    Public pLongeur3G25 As Decimal
    Public pPrixCableTotal As Decimal
    Public pPrixMoTotal As Decimal
    Public pMoOnd As Decimal
    Public pMoBat As Decimal
    Public pMoCofBat As Decimal
    Public pMoCofPv As Decimal
    Public pMoCofAc As Decimal
    Public pMoPoseur As Decimal
    Public pPourcentageGestionKit As Decimal
    Public pCompSav As Decimal
    Public pComp3K5 As Decimal
    Public pComp6K As Decimal
    Public pComp9K As Decimal
    Public pComp12K As Decimal
    Public pComp15K As Decimal
    Public pComp20K As Decimal
    Public pComp28K As Decimal
    Public pCompCarport As Decimal
    Public pSurfacePanneau600W As Decimal
    Public pSurfacePanneau700W As Decimal

    Public prixFixeKit As Decimal
    Private isInitializing As Boolean
    Private Const SEL_CRYPTAGE As String = "GARDATO-SECURITY-SALT"
    ''' <summary>
    ''' Both flags start False, so autorisationServeurAccordee alone cannot tell a check that has
    ''' not finished from one that refused; verificationServeurTerminee separates the two.
    ''' </summary>
    Private verificationServeurTerminee As Boolean
    Private autorisationServeurAccordee As Boolean
    Private messageVerificationServeur As String
    Private premiereInstallationEnCours As Boolean
    ''' <summary>
    ''' Set by Quitter and by the start-up windows before they close the program. While it is
    ''' False, a closing by the window's cross is refused.
    ''' </summary>
    Private autoriserFermetureAvecCroix As Boolean
    ''' <summary>
    ''' These three stay Nothing until the window is built, so any use of them needs that step to
    ''' have run first.
    ''' </summary>
    Private fenetreAProposDemarrage As Form
    Private lblEtatAProposDemarrage As Label
    Private btnFermerAProposDemarrage As Button

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

End Class
