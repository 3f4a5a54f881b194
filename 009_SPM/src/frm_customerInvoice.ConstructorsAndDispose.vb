' Sets up the customer invoice MDI form's construction and teardown. Both constructors run the
' same steps in a fixed order. First they set every field to a known starting state: working and
' saved invoice objects, change flags, the child-window list, the print-choice dialog, the
' distribution flag and a copy of each grid column index for the invoice and CN layouts. Then
' InitializeComponent creates the controls, and the compensation-mode combo is filled last. The
' overload taking isCN differs only in recording that flag once the controls exist. Dispose frees
' the designer's component container before handing off to the base Form cleanup.
Imports SPM.SPM_Objects
Imports TalvoVia
Imports SPM.SPM_Resource

Partial Public Class frm_customerInvoice
#Region "membres"
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Constructeurs"
    ''' <summary>
    ''' Parameterless constructor. m_flagCN is never assigned here, so the form keeps that field's
    ''' default value; everything else matches the isCN overload step for step, and a change to one
    ''' body must be copied to the other.
    ''' </summary>
    Public Sub New()

        ' Runs the base Form constructor before any field of this form is touched.
        MyBase.New()
        ' Facture and FactureSave start as two separately constructed CCustomerInvoice instances,
        ' so at the start they are distinct objects rather than two references to one.
        Facture = New TalvoVia.CCustomerInvoice()
        FactureSave = New TalvoVia.CCustomerInvoice()
        ' Both change flags start False, so a freshly built form is treated as unmodified until
        ' code elsewhere sets them.
        Changement = False
        ChangementListeCommande = False
        ' Starts as an empty ArrayList rather than Nothing, so code that adds to or walks the
        ' child-window list can do so without a null check.
        FenetresEnfants = New System.Collections.ArrayList()
        ' RangNouvelleLigne starts at 1 and K_COLSPAN at 2; both are plain constants assigned once
        ' per construction.
        RangNouvelleLigne = 1
        K_COLSPAN = 2
        m_InfosTauxConversion = New CConversionDevise()
        ' The print-choice dialog is created once per form, with its two labels read from the
        ' Module1.ressource string table under the keys Print_Invoice and Print_InvoiceCOC.
        PrintType = New FRM_ChoixImpression(Module1.ressource.GetString("Print_Invoice"), Module1.ressource.GetString("Print_InvoiceCOC"))
        ' The distribution setting is read once from the CConstantesManager singleton and cached
        ' in m_isTga. A later change to that setting is not seen by an already-built form.
        m_isTga = CConstantesManager.getInstance().SPM_Distribution = TalvoVia.eSPM_Distribution.TGA
        ' Each SAVE_FPS_COL_INVOICE_ field takes the value its Constantes.FPS_COL_CUSTOMERINVOICE_
        ' counterpart holds at the moment this form is built. There is one per invoice grid
        ' column, from INDEX through DELIVERYNUMBER.
        SAVE_FPS_COL_INVOICE_INDEX = Constantes.FPS_COL_CUSTOMERINVOICE_INDEX
        SAVE_FPS_COL_INVOICE_IDLIGNE = Constantes.FPS_COL_CUSTOMERINVOICE_IDLIGNE
        SAVE_FPS_COL_INVOICE_IDPN = Constantes.FPS_COL_CUSTOMERINVOICE_IDPN
        SAVE_FPS_COL_INVOICE_SELECTION = Constantes.FPS_COL_CUSTOMERINVOICE_SELECTION
        SAVE_FPS_COL_INVOICE_PN = Constantes.FPS_COL_CUSTOMERINVOICE_PN
        SAVE_FPS_COL_INVOICE_DESCRIPTION = Constantes.FPS_COL_CUSTOMERINVOICE_DESCRIPTION
        SAVE_FPS_COL_INVOICE_INVOICEDQTY = Constantes.FPS_COL_CUSTOMERINVOICE_INVOICEDQTY
        SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM = Constantes.FPS_COL_CUSTOMERINVOICE_INVOICEDQTY_UOM
        SAVE_FPS_COL_INVOICE_REMAININGQTY = Constantes.FPS_COL_CUSTOMERINVOICE_REMAININGQTY
        SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM = Constantes.FPS_COL_CUSTOMERINVOICE_REMAININGQTY_UOM
        SAVE_FPS_COL_INVOICE_QTY = Constantes.FPS_COL_CUSTOMERINVOICE_QTY
        SAVE_FPS_COL_INVOICE_UOM = Constantes.FPS_COL_CUSTOMERINVOICE_UOM
        SAVE_FPS_COL_INVOICE_COND = Constantes.FPS_COL_CUSTOMERINVOICE_COND
        SAVE_FPS_COL_INVOICE_SN = Constantes.FPS_COL_CUSTOMERINVOICE_SN
        SAVE_FPS_COL_INVOICE_BN = Constantes.FPS_COL_CUSTOMERINVOICE_BN
        SAVE_FPS_COL_INVOICE_MANUFDATE = Constantes.FPS_COL_CUSTOMERINVOICE_MANUFDATE
        SAVE_FPS_COL_INVOICE_CUREDATE = Constantes.FPS_COL_CUSTOMERINVOICE_CUREDATE
        SAVE_FPS_COL_INVOICE_EXPDATE = Constantes.FPS_COL_CUSTOMERINVOICE_EXPDATE
        SAVE_FPS_COL_INVOICE_CHARACTERISTIC = Constantes.FPS_COL_CUSTOMERINVOICE_CHARACTERISTIC
        SAVE_FPS_COL_INVOICE_UNITPRICE = Constantes.FPS_COL_CUSTOMERINVOICE_UNITPRICE
        SAVE_FPS_COL_INVOICE_CURRENCY = Constantes.FPS_COL_CUSTOMERINVOICE_CURRENCY
        SAVE_FPS_COL_INVOICE_DISCOUNT = Constantes.FPS_COL_CUSTOMERINVOICE_DISCOUNT
        SAVE_FPS_COL_INVOICE_TOTALPRICE = Constantes.FPS_COL_CUSTOMERINVOICE_TOTALPRICE
        SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY = Constantes.FPS_COL_CUSTOMERINVOICE_TOTALPRICE_CURRENCY
        SAVE_FPS_COL_INVOICE_COSTS = Constantes.FPS_COL_CUSTOMERINVOICE_COSTS
        SAVE_FPS_COL_INVOICE_COSTS_CURRENCY = Constantes.FPS_COL_CUSTOMERINVOICE_COSTS_CURRENCY
        SAVE_FPS_COL_INVOICE_COSTS_BUTTON = Constantes.FPS_COL_CUSTOMERINVOICE_COSTS_BUTTON
        SAVE_FPS_COL_INVOICE_CERTIFICATION = Constantes.FPS_COL_CUSTOMERINVOICE_CERTIFICATION
        SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON = Constantes.FPS_COL_CUSTOMERINVOICE_CERTIFICATION_BUTTON
        SAVE_FPS_COL_INVOICE_ORDERNUMBER = Constantes.FPS_COL_CUSTOMERINVOICE_ORDERNUMBER
        SAVE_FPS_COL_INVOICE_DELIVERYNUMBER = Constantes.FPS_COL_CUSTOMERINVOICE_DELIVERYNUMBER
        ' Unlike its neighbours, this count is not copied from Constantes; it simply starts at
        ' zero for the invoice layout.
        FPS_COL_INVOICE_NBCHARACTERISTIC = 0
        ' The same copy is repeated for the CN layout. Each SAVE_FPS_COL_INVOICE_CN_ field mirrors
        ' the matching Constantes.FPS_COL_CUSTOMERINVOICE_CN_ value.
        SAVE_FPS_COL_INVOICE_CN_INDEX = Constantes.FPS_COL_CUSTOMERINVOICE_CN_INDEX
        SAVE_FPS_COL_INVOICE_CN_IDLIGNE = Constantes.FPS_COL_CUSTOMERINVOICE_CN_IDLIGNE
        SAVE_FPS_COL_INVOICE_CN_SELECTION = Constantes.FPS_COL_CUSTOMERINVOICE_CN_SELECTION
        SAVE_FPS_COL_INVOICE_CN_IDPN = Constantes.FPS_COL_CUSTOMERINVOICE_CN_IDPN
        SAVE_FPS_COL_INVOICE_CN_PN = Constantes.FPS_COL_CUSTOMERINVOICE_CN_PN
        SAVE_FPS_COL_INVOICE_CN_DESCRIPTION = Constantes.FPS_COL_CUSTOMERINVOICE_CN_DESCRIPTION
        SAVE_FPS_COL_INVOICE_CN_INVOICEDQTY = Constantes.FPS_COL_CUSTOMERINVOICE_CN_INVOICEDQTY
        SAVE_FPS_COL_INVOICE_CN_INVOICEDQTY_UOM = Constantes.FPS_COL_CUSTOMERINVOICE_CN_INVOICEDQTY_UOM
        SAVE_FPS_COL_INVOICE_CN_REMAININGQTY = Constantes.FPS_COL_CUSTOMERINVOICE_CN_REMAININGQTY
        SAVE_FPS_COL_INVOICE_CN_REMAININGQTY_UOM = Constantes.FPS_COL_CUSTOMERINVOICE_CN_REMAININGQTY_UOM
        SAVE_FPS_COL_INVOICE_CN_QTY = Constantes.FPS_COL_CUSTOMERINVOICE_CN_QTY
        SAVE_FPS_COL_INVOICE_CN_UOM = Constantes.FPS_COL_CUSTOMERINVOICE_CN_UOM
        SAVE_FPS_COL_INVOICE_CN_COND = Constantes.FPS_COL_CUSTOMERINVOICE_CN_COND
        SAVE_FPS_COL_INVOICE_CN_SN = Constantes.FPS_COL_CUSTOMERINVOICE_CN_SN
        SAVE_FPS_COL_INVOICE_CN_BN = Constantes.FPS_COL_CUSTOMERINVOICE_CN_BN
        SAVE_FPS_COL_INVOICE_CN_MANUFDATE = Constantes.FPS_COL_CUSTOMERINVOICE_CN_MANUFDATE
        SAVE_FPS_COL_INVOICE_CN_CUREDATE = Constantes.FPS_COL_CUSTOMERINVOICE_CN_CUREDATE
        SAVE_FPS_COL_INVOICE_CN_EXPDATE = Constantes.FPS_COL_CUSTOMERINVOICE_CN_EXPDATE
        SAVE_FPS_COL_INVOICE_CN_CHARACTERISTIC = Constantes.FPS_COL_CUSTOMERINVOICE_CN_CHARACTERISTIC
        SAVE_FPS_COL_INVOICE_CN_UNITPRICE = Constantes.FPS_COL_CUSTOMERINVOICE_CN_UNITPRICE
        SAVE_FPS_COL_INVOICE_CN_CURRENCY = Constantes.FPS_COL_CUSTOMERINVOICE_CN_CURRENCY
        SAVE_FPS_COL_INVOICE_CN_DISCOUNT = Constantes.FPS_COL_CUSTOMERINVOICE_CN_DISCOUNT
        SAVE_FPS_COL_INVOICE_CN_TOTALPRICE = Constantes.FPS_COL_CUSTOMERINVOICE_CN_TOTALPRICE
        SAVE_FPS_COL_INVOICE_CN_TOTALPRICE_CURRENCY = Constantes.FPS_COL_CUSTOMERINVOICE_CN_TOTALPRICE_CURRENCY
        SAVE_FPS_COL_INVOICE_CN_COSTS = Constantes.FPS_COL_CUSTOMERINVOICE_CN_COSTS
        SAVE_FPS_COL_INVOICE_CN_COSTS_CURRENCY = Constantes.FPS_COL_CUSTOMERINVOICE_CN_COSTS_CURRENCY
        SAVE_FPS_COL_INVOICE_CN_COSTS_BUTTON = Constantes.FPS_COL_CUSTOMERINVOICE_CN_COSTS_BUTTON
        SAVE_FPS_COL_INVOICE_CN_CERTIFICATION = Constantes.FPS_COL_CUSTOMERINVOICE_CN_CERTIFICATION
        SAVE_FPS_COL_INVOICE_CN_CERTIFICATION_BUTTON = Constantes.FPS_COL_CUSTOMERINVOICE_CN_CERTIFICATION_BUTTON
        SAVE_FPS_COL_INVOICE_CN_ORDERNUMBER = Constantes.FPS_COL_CUSTOMERINVOICE_CN_ORDERNUMBER
        SAVE_FPS_COL_INVOICE_CN_DELIVERYNUMBER = Constantes.FPS_COL_CUSTOMERINVOICE_CN_DELIVERYNUMBER
        ' The CN characteristic count also starts at zero, independently of the invoice count set
        ' above.
        FPS_COL_INVOICE_CN_NBCHARACTERISTIC = 0
        ' m_saveBank starts False on every new form.
        m_saveBank = False
        ' ChargementEnCours is set True before InitializeComponent, so any handler reading it
        ' while the designer code creates and configures controls sees the form as still loading.
        ChargementEnCours = True
        InitializeComponent()

        'Initialization du tyoe de compensation
        initModeCompensationCombo()
    End Sub

    ''' <summary>
    ''' Overload used when the caller already knows the value for m_flagCN. Apart from that single
    ''' assignment, its body repeats the parameterless constructor line for line.
    ''' </summary>
    Public Sub New(ByVal isCN As Boolean)

        MyBase.New()
        Facture = New TalvoVia.CCustomerInvoice()
        FactureSave = New TalvoVia.CCustomerInvoice()
        Changement = False
        ChangementListeCommande = False
        FenetresEnfants = New System.Collections.ArrayList()
        RangNouvelleLigne = 1
        K_COLSPAN = 2
        m_InfosTauxConversion = New CConversionDevise()
        PrintType = New FRM_ChoixImpression(Module1.ressource.GetString("Print_Invoice"), Module1.ressource.GetString("Print_InvoiceCOC"))
        m_isTga = CConstantesManager.getInstance().SPM_Distribution = TalvoVia.eSPM_Distribution.TGA
        SAVE_FPS_COL_INVOICE_INDEX = Constantes.FPS_COL_CUSTOMERINVOICE_INDEX
        SAVE_FPS_COL_INVOICE_IDLIGNE = Constantes.FPS_COL_CUSTOMERINVOICE_IDLIGNE
        SAVE_FPS_COL_INVOICE_IDPN = Constantes.FPS_COL_CUSTOMERINVOICE_IDPN
        SAVE_FPS_COL_INVOICE_SELECTION = Constantes.FPS_COL_CUSTOMERINVOICE_SELECTION
        SAVE_FPS_COL_INVOICE_PN = Constantes.FPS_COL_CUSTOMERINVOICE_PN
        SAVE_FPS_COL_INVOICE_DESCRIPTION = Constantes.FPS_COL_CUSTOMERINVOICE_DESCRIPTION
        SAVE_FPS_COL_INVOICE_INVOICEDQTY = Constantes.FPS_COL_CUSTOMERINVOICE_INVOICEDQTY
        SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM = Constantes.FPS_COL_CUSTOMERINVOICE_INVOICEDQTY_UOM
        SAVE_FPS_COL_INVOICE_REMAININGQTY = Constantes.FPS_COL_CUSTOMERINVOICE_REMAININGQTY
        SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM = Constantes.FPS_COL_CUSTOMERINVOICE_REMAININGQTY_UOM
        SAVE_FPS_COL_INVOICE_QTY = Constantes.FPS_COL_CUSTOMERINVOICE_QTY
        SAVE_FPS_COL_INVOICE_UOM = Constantes.FPS_COL_CUSTOMERINVOICE_UOM
        SAVE_FPS_COL_INVOICE_COND = Constantes.FPS_COL_CUSTOMERINVOICE_COND
        SAVE_FPS_COL_INVOICE_SN = Constantes.FPS_COL_CUSTOMERINVOICE_SN
        SAVE_FPS_COL_INVOICE_BN = Constantes.FPS_COL_CUSTOMERINVOICE_BN
        SAVE_FPS_COL_INVOICE_MANUFDATE = Constantes.FPS_COL_CUSTOMERINVOICE_MANUFDATE
        SAVE_FPS_COL_INVOICE_CUREDATE = Constantes.FPS_COL_CUSTOMERINVOICE_CUREDATE
        SAVE_FPS_COL_INVOICE_EXPDATE = Constantes.FPS_COL_CUSTOMERINVOICE_EXPDATE
        SAVE_FPS_COL_INVOICE_CHARACTERISTIC = Constantes.FPS_COL_CUSTOMERINVOICE_CHARACTERISTIC
        SAVE_FPS_COL_INVOICE_UNITPRICE = Constantes.FPS_COL_CUSTOMERINVOICE_UNITPRICE
        SAVE_FPS_COL_INVOICE_CURRENCY = Constantes.FPS_COL_CUSTOMERINVOICE_CURRENCY
        SAVE_FPS_COL_INVOICE_DISCOUNT = Constantes.FPS_COL_CUSTOMERINVOICE_DISCOUNT
        SAVE_FPS_COL_INVOICE_TOTALPRICE = Constantes.FPS_COL_CUSTOMERINVOICE_TOTALPRICE
        SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY = Constantes.FPS_COL_CUSTOMERINVOICE_TOTALPRICE_CURRENCY
        SAVE_FPS_COL_INVOICE_COSTS = Constantes.FPS_COL_CUSTOMERINVOICE_COSTS
        SAVE_FPS_COL_INVOICE_COSTS_CURRENCY = Constantes.FPS_COL_CUSTOMERINVOICE_COSTS_CURRENCY
        SAVE_FPS_COL_INVOICE_COSTS_BUTTON = Constantes.FPS_COL_CUSTOMERINVOICE_COSTS_BUTTON
        SAVE_FPS_COL_INVOICE_CERTIFICATION = Constantes.FPS_COL_CUSTOMERINVOICE_CERTIFICATION
        SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON = Constantes.FPS_COL_CUSTOMERINVOICE_CERTIFICATION_BUTTON
        SAVE_FPS_COL_INVOICE_ORDERNUMBER = Constantes.FPS_COL_CUSTOMERINVOICE_ORDERNUMBER
        SAVE_FPS_COL_INVOICE_DELIVERYNUMBER = Constantes.FPS_COL_CUSTOMERINVOICE_DELIVERYNUMBER
        FPS_COL_INVOICE_NBCHARACTERISTIC = 0
        SAVE_FPS_COL_INVOICE_CN_INDEX = Constantes.FPS_COL_CUSTOMERINVOICE_CN_INDEX
        SAVE_FPS_COL_INVOICE_CN_IDLIGNE = Constantes.FPS_COL_CUSTOMERINVOICE_CN_IDLIGNE
        SAVE_FPS_COL_INVOICE_CN_SELECTION = Constantes.FPS_COL_CUSTOMERINVOICE_CN_SELECTION
        SAVE_FPS_COL_INVOICE_CN_IDPN = Constantes.FPS_COL_CUSTOMERINVOICE_CN_IDPN
        SAVE_FPS_COL_INVOICE_CN_PN = Constantes.FPS_COL_CUSTOMERINVOICE_CN_PN
        SAVE_FPS_COL_INVOICE_CN_DESCRIPTION = Constantes.FPS_COL_CUSTOMERINVOICE_CN_DESCRIPTION
        SAVE_FPS_COL_INVOICE_CN_INVOICEDQTY = Constantes.FPS_COL_CUSTOMERINVOICE_CN_INVOICEDQTY
        SAVE_FPS_COL_INVOICE_CN_INVOICEDQTY_UOM = Constantes.FPS_COL_CUSTOMERINVOICE_CN_INVOICEDQTY_UOM
        SAVE_FPS_COL_INVOICE_CN_REMAININGQTY = Constantes.FPS_COL_CUSTOMERINVOICE_CN_REMAININGQTY
        SAVE_FPS_COL_INVOICE_CN_REMAININGQTY_UOM = Constantes.FPS_COL_CUSTOMERINVOICE_CN_REMAININGQTY_UOM
        SAVE_FPS_COL_INVOICE_CN_QTY = Constantes.FPS_COL_CUSTOMERINVOICE_CN_QTY
        SAVE_FPS_COL_INVOICE_CN_UOM = Constantes.FPS_COL_CUSTOMERINVOICE_CN_UOM
        SAVE_FPS_COL_INVOICE_CN_COND = Constantes.FPS_COL_CUSTOMERINVOICE_CN_COND
        SAVE_FPS_COL_INVOICE_CN_SN = Constantes.FPS_COL_CUSTOMERINVOICE_CN_SN
        SAVE_FPS_COL_INVOICE_CN_BN = Constantes.FPS_COL_CUSTOMERINVOICE_CN_BN
        SAVE_FPS_COL_INVOICE_CN_MANUFDATE = Constantes.FPS_COL_CUSTOMERINVOICE_CN_MANUFDATE
        SAVE_FPS_COL_INVOICE_CN_CUREDATE = Constantes.FPS_COL_CUSTOMERINVOICE_CN_CUREDATE
        SAVE_FPS_COL_INVOICE_CN_EXPDATE = Constantes.FPS_COL_CUSTOMERINVOICE_CN_EXPDATE
        SAVE_FPS_COL_INVOICE_CN_CHARACTERISTIC = Constantes.FPS_COL_CUSTOMERINVOICE_CN_CHARACTERISTIC
        SAVE_FPS_COL_INVOICE_CN_UNITPRICE = Constantes.FPS_COL_CUSTOMERINVOICE_CN_UNITPRICE
        SAVE_FPS_COL_INVOICE_CN_CURRENCY = Constantes.FPS_COL_CUSTOMERINVOICE_CN_CURRENCY
        SAVE_FPS_COL_INVOICE_CN_DISCOUNT = Constantes.FPS_COL_CUSTOMERINVOICE_CN_DISCOUNT
        SAVE_FPS_COL_INVOICE_CN_TOTALPRICE = Constantes.FPS_COL_CUSTOMERINVOICE_CN_TOTALPRICE
        SAVE_FPS_COL_INVOICE_CN_TOTALPRICE_CURRENCY = Constantes.FPS_COL_CUSTOMERINVOICE_CN_TOTALPRICE_CURRENCY
        SAVE_FPS_COL_INVOICE_CN_COSTS = Constantes.FPS_COL_CUSTOMERINVOICE_CN_COSTS
        SAVE_FPS_COL_INVOICE_CN_COSTS_CURRENCY = Constantes.FPS_COL_CUSTOMERINVOICE_CN_COSTS_CURRENCY
        SAVE_FPS_COL_INVOICE_CN_COSTS_BUTTON = Constantes.FPS_COL_CUSTOMERINVOICE_CN_COSTS_BUTTON
        SAVE_FPS_COL_INVOICE_CN_CERTIFICATION = Constantes.FPS_COL_CUSTOMERINVOICE_CN_CERTIFICATION
        SAVE_FPS_COL_INVOICE_CN_CERTIFICATION_BUTTON = Constantes.FPS_COL_CUSTOMERINVOICE_CN_CERTIFICATION_BUTTON
        SAVE_FPS_COL_INVOICE_CN_ORDERNUMBER = Constantes.FPS_COL_CUSTOMERINVOICE_CN_ORDERNUMBER
        SAVE_FPS_COL_INVOICE_CN_DELIVERYNUMBER = Constantes.FPS_COL_CUSTOMERINVOICE_CN_DELIVERYNUMBER
        FPS_COL_INVOICE_CN_NBCHARACTERISTIC = 0
        m_saveBank = False
        ChargementEnCours = True
        InitializeComponent()
        ' Assigned only after InitializeComponent, so anything that reads m_flagCN while the
        ' controls are being created still sees the field's default value, not isCN.
        m_flagCN = isCN
        'Initialization du tyoe de compensation
        initModeCompensationCombo()

    End Sub
#End Region

    ''' <summary>
    ''' Standard Form disposal. The designer's components container is released only when disposing
    ''' is True, which is the path taken from an explicit Dispose call rather than from
    ''' finalization.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components is Nothing when the designer created no container, so the check avoids
            ' calling Dispose on a null reference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Called whether or not disposing is True, so the base Form always runs its own cleanup
        ' after this form's container has been handled.
        MyBase.Dispose(disposing)
    End Sub
#End Region

End Class
