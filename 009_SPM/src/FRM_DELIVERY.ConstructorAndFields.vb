' Sets up a delivery form: its constructor, its disposal of designer components, and the
' per-instance state that the form's other members share. The state covers a working CDelivery and
' a second one, the requisition, the characteristic and child-window lists, a print-choice dialog,
' delivery type, counters and Boolean flags. A block of SAVE_ fields takes the delivery grid's
' column indexes from Constantes when each instance is created. Every field initializer runs
' during construction, before InitializeComponent.
Imports TalvoVia.RSRequisition
Imports TalvoVia.COrderLine
Imports TalvoVia.CIDPN_ARCHIVE
Imports TalvoVia.CDelivery
Imports TalvoVia.CIDPN_RS_PURCHASEREQLINES
Imports TalvoVia.CDeliveryLine
Imports TalvoVia.CIDPN_FC_DELIVERY
Imports TalvoVia.CPackageLine
Imports TalvoVia.CPackage
Imports TalvoVia.CPRReception
Imports TalvoVia.CCharacteristic
Imports TalvoVia.CBDU
Imports VB = Microsoft.VisualBasic
Imports TalvoVia.ProductUniqueKey

Partial Public Class FRM_DELIVERY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the form. VB runs all field initializers in this class between MyBase.New and
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New()
        ' Must stay first. The field initializers run right after it, so the fields below already
        ' hold their values when the designer code runs.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the designer components are left alone and only the base class
        ' cleans up.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs for both values of disposing, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

#Region "Attributs"

    ''' <summary>
    ''' Working delivery for this form. It starts as a new CDelivery per instance, separate from the
    ''' one below.
    ''' </summary>
    Private Expedition As New CDelivery
    ''' <summary>
    ''' Second CDelivery instance, created independently and never shared with the one above.
    ''' </summary>
    Private ExpeditionSave As New CDelivery
    Private TABPACKAGEDejaActive As Boolean = False
    ''' <summary>
    ''' Starts at 1 rather than 0.
    ''' </summary>
    Private RangNouvelleLigne As Integer = 1
    Private Commande As New RSRequisition.SRequisition
    Private TabCaracteristiques As New ArrayList
    Private FenetresEnfants As ArrayList = New ArrayList

    ''' <summary>
    ''' Created once per form when the fields are set up, titled with the "Print_Delivery" resource
    ''' string and given Nothing as its second argument.
    ''' </summary>
    Private PrintType As New FRM_ChoixImpression(ressource.GetString("Print_Delivery"), Nothing)

    Private flagSelAndSave As ArrayList = New ArrayList
    ''' <summary>
    ''' A new form treats the delivery as DeliveryType.Sale until something sets another value.
    ''' </summary>
    Private m_dnType As DeliveryType = DeliveryType.Sale

    ''' <summary>
    ''' Each SAVE_ field copies an Integer column index from Constantes at construction. Changing
    ''' one of these copies leaves Constantes untouched.
    ''' </summary>
    Dim SAVE_FPS_COL_DELIVERY_INDEX As Integer = Constantes.FPS_COL_DELIVERY_INDEX
    Dim SAVE_FPS_COL_DELIVERY_IDLIGNE As Integer = Constantes.FPS_COL_DELIVERY_IDLIGNE
    Dim SAVE_FPS_COL_DELIVERY_IDPN As Integer = Constantes.FPS_COL_DELIVERY_IDPN
    Dim SAVE_FPS_COL_DELIVERY_RANGPARENT As Integer = Constantes.FPS_COL_DELIVERY_RANGPARENT
    Dim SAVE_FPS_COL_DELIVERY_SELECTION As Integer = Constantes.FPS_COL_DELIVERY_SELECTION
    Dim SAVE_FPS_COL_DELIVERY_PN As Integer = Constantes.FPS_COL_DELIVERY_PN
    Dim SAVE_FPS_COL_DELIVERY_DESCRIPTION As Integer = Constantes.FPS_COL_DELIVERY_DESCRIPTION
    Dim SAVE_FPS_COL_DELIVERY_ORDEREDCOND As Integer = Constantes.FPS_COL_DELIVERY_ORDEREDCOND
    Dim SAVE_FPS_COL_DELIVERY_ORDEREDQTY As Integer = Constantes.FPS_COL_DELIVERY_ORDEREDQTY
    Dim SAVE_FPS_COL_DELIVERY_ORDEREDUOM As Integer = Constantes.FPS_COL_DELIVERY_ORDEREDUOM
    Dim SAVE_FPS_COL_DELIVERY_REMAININGQTY As Integer = Constantes.FPS_COL_DELIVERY_REMAININGQTY
    Dim SAVE_FPS_COL_DELIVERY_DELIVEREDQTY As Integer = Constantes.FPS_COL_DELIVERY_DELIVEREDQTY
    Dim SAVE_FPS_COL_DELIVERY_DELIVEREDUOM As Integer = Constantes.FPS_COL_DELIVERY_DELIVEREDUOM
    Dim SAVE_FPS_COL_DELIVERY_DELIVEREDCOND As Integer = Constantes.FPS_COL_DELIVERY_DELIVEREDCOND
    Dim SAVE_FPS_COL_DELIVERY_SN As Integer = Constantes.FPS_COL_DELIVERY_SN
    Dim SAVE_FPS_COL_DELIVERY_BN As Integer = Constantes.FPS_COL_DELIVERY_BN
    Dim SAVE_FPS_COL_DELIVERY_IN As Integer = Constantes.FPS_COL_DELIVERY_IN
    Dim SAVE_FPS_COL_DELIVERY_MANUFDATE As Integer = Constantes.FPS_COL_DELIVERY_MANUFDATE
    Dim SAVE_FPS_COL_DELIVERY_CUREDATE As Integer = Constantes.FPS_COL_DELIVERY_CUREDATE
    Dim SAVE_FPS_COL_DELIVERY_EXPDATE As Integer = Constantes.FPS_COL_DELIVERY_EXPDATE
    Dim SAVE_FPS_COL_DELIVERY_CHARACTERISTIC As Integer = Constantes.FPS_COL_DELIVERY_CHARACTERISTIC
    Dim SAVE_FPS_COL_DELIVERY_UNITPRICE As Integer = Constantes.FPS_COL_DELIVERY_UNITPRICE
    Dim SAVE_FPS_COL_DELIVERY_CURRENCY As Integer = Constantes.FPS_COL_DELIVERY_CURRENCY
    Dim SAVE_FPS_COL_DELIVERY_CERTIFICATION As Integer = Constantes.FPS_COL_DELIVERY_CERTIFICATION
    Dim SAVE_FPS_COL_DELIVERY_CERTIFICATION_BUTTON As Integer = Constantes.FPS_COL_DELIVERY_CERTIFICATION_BUTTON
    Dim SAVE_FPS_COL_DELIVERY_STORE As Integer = Constantes.FPS_COL_DELIVERY_STORE
    Dim SAVE_FPS_COL_DELIVERY_LOCATION As Integer = Constantes.FPS_COL_DELIVERY_LOCATION
    Dim SAVE_FPS_COL_DELIVERY_DISCREPANCY As Integer = Constantes.FPS_COL_DELIVERY_DISCREPANCY
    Dim SAVE_FPS_COL_DELIVERY_DISCREPANCY_BUTTON As Integer = Constantes.FPS_COL_DELIVERY_DISCREPANCY_BUTTON

    ''' <summary>
    ''' Starts at 0 for every new form.
    ''' </summary>
    Dim FPS_COL_DELIVERY_NBCHARACTERISTIC As Integer = 0

    ''' <summary>
    ''' Together with the next two, these flags all start False on each new instance.
    ''' </summary>
    Dim numchanged As Boolean = False
    Private flagtrysave As Boolean = False
    Dim m_forceClose As Boolean = False

#End Region

End Class
