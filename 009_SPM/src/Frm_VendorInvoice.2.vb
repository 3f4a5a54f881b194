Imports TalvoVia

Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


#Region "Attributs"
    '-- Infos sur la Facture

    'Pour connaitre le rang auquel rajouter une nouvelle ligne
    'lors de l'ajout d'un item

    'Le nombre de colonnes à fusionner pour les zone INITIAL et FINAL 

    'Infos taux de conversion à propos de la facture

    'Index des colonnes de la FPS_INVOICE (détail de la facture)
    'Attention !! Si vous changez l'index des constantes, modifiez ces valeurs
    'Permettent de sauvegarder la valeur de Constantes.XXX pendant le changement currencyid
    Public SAVE_FPS_COL_INVOICE_INDEX As Integer = Constantes.FPS_COL_VENDORINVOICE_INDEX
    ''' <summary>
    ''' Each SAVE_ field copies its Constantes value once, when the form is constructed. If
    ''' Constantes changes later, these fields keep the old index unless they are reassigned.
    ''' </summary>
    Public SAVE_FPS_COL_INVOICE_IDLIGNE As Integer = Constantes.FPS_COL_VENDORINVOICE_IDLIGNE
    Public SAVE_FPS_COL_INVOICE_IDPN As Integer = Constantes.FPS_COL_VENDORINVOICE_IDPN
    Public SAVE_FPS_COL_INVOICE_SELECTION As Integer = Constantes.FPS_COL_VENDORINVOICE_SELECTION
    Public SAVE_FPS_COL_INVOICE_PN As Integer = Constantes.FPS_COL_VENDORINVOICE_PN
    Public SAVE_FPS_COL_INVOICE_DESCRIPTION As Integer = Constantes.FPS_COL_VENDORINVOICE_DESCRIPTION
    Public SAVE_FPS_COL_INVOICE_INVOICEDQTY As Integer = Constantes.FPS_COL_VENDORINVOICE_INVOICEDQTY
    Public SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM As Integer = Constantes.FPS_COL_VENDORINVOICE_INVOICEDQTY_UOM
    Public SAVE_FPS_COL_INVOICE_REMAININGQTY As Integer = Constantes.FPS_COL_VENDORINVOICE_REMAININGQTY
    Public SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM As Integer = Constantes.FPS_COL_VENDORINVOICE_REMAININGQTY_UOM
    Public SAVE_FPS_COL_INVOICE_QTY As Integer = Constantes.FPS_COL_VENDORINVOICE_QTY
    Public SAVE_FPS_COL_INVOICE_UOM As Integer = Constantes.FPS_COL_VENDORINVOICE_UOM
    Public SAVE_FPS_COL_INVOICE_COND As Integer = Constantes.FPS_COL_VENDORINVOICE_COND
    Public SAVE_FPS_COL_INVOICE_SN As Integer = Constantes.FPS_COL_VENDORINVOICE_SN
    Public SAVE_FPS_COL_INVOICE_BN As Integer = Constantes.FPS_COL_VENDORINVOICE_BN
    Public SAVE_FPS_COL_INVOICE_MANUFDATE As Integer = Constantes.FPS_COL_VENDORINVOICE_MANUFDATE
    Public SAVE_FPS_COL_INVOICE_CUREDATE As Integer = Constantes.FPS_COL_VENDORINVOICE_CUREDATE
    Public SAVE_FPS_COL_INVOICE_EXPDATE As Integer = Constantes.FPS_COL_VENDORINVOICE_EXPDATE
    Public SAVE_FPS_COL_INVOICE_CHARACTERISTIC As Integer = Constantes.FPS_COL_VENDORINVOICE_CHARACTERISTIC
    Public SAVE_FPS_COL_INVOICE_UNITPRICE As Integer = Constantes.FPS_COL_VENDORINVOICE_UNITPRICE
    Public SAVE_FPS_COL_INVOICE_CURRENCY As Integer = Constantes.FPS_COL_VENDORINVOICE_CURRENCY
    Public SAVE_FPS_COL_INVOICE_DISCOUNT As Integer = Constantes.FPS_COL_VENDORINVOICE_DISCOUNT
    Public SAVE_FPS_COL_INVOICE_TOTALPRICE As Integer = Constantes.FPS_COL_VENDORINVOICE_TOTALPRICE
    Public SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY As Integer = Constantes.FPS_COL_VENDORINVOICE_TOTALPRICE_CURRENCY
    Public SAVE_FPS_COL_INVOICE_COSTS As Integer = Constantes.FPS_COL_VENDORINVOICE_COSTS
    Public SAVE_FPS_COL_INVOICE_COSTS_CURRENCY As Integer = Constantes.FPS_COL_VENDORINVOICE_COSTS_CURRENCY
    Public SAVE_FPS_COL_INVOICE_COSTS_BUTTON As Integer = Constantes.FPS_COL_VENDORINVOICE_COSTS_BUTTON
    Public SAVE_FPS_COL_INVOICE_CERTIFICATION As Integer = Constantes.FPS_COL_VENDORINVOICE_CERTIFICATION
    Public SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON As Integer = Constantes.FPS_COL_VENDORINVOICE_CERTIFICATION_BUTTON
    Public SAVE_FPS_COL_INVOICE_ORDERNUMBER As Integer = Constantes.FPS_COL_VENDORINVOICE_ORDERNUMBER
    Public SAVE_FPS_COL_INVOICE_RECEIPTNUMBER As Integer = Constantes.FPS_COL_VENDORINVOICE_RECEIPTNUMBER

#End Region

    ''' <summary>
    ''' The only constructor, so every instance gets its credit-note flag here. InitializeComponent
    ''' must run first, because it creates the controls the rest of the form relies on.
    ''' </summary>
    Public Sub New(ByVal isCN As Boolean)
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' This is assigned after InitializeComponent, so any code that runs during
        ' InitializeComponent still sees m_flagCN as False.
        m_flagCN = isCN
    End Sub

    'La méthode substituée Dispose du formulaire pour nettoyer la liste des composants.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on the explicit Dispose path. When disposing is
        ' False, they are skipped, because they may already have been finalized.
        If disposing Then
            ' components stays Nothing when the designer added nothing that needs a container, so
            ' it is checked before disposing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths and comes last, so the form's own resources are
        ' released after its components.
        MyBase.Dispose(disposing)
    End Sub

End Class
