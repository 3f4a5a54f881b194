' Models part lines, each with the stock or supplier detail lines that supply it, and flattens
' them into rows for a grid. CLignePN holds its details in an LLigneDetail and derives required,
' allocated and missing quantities from a kit count. LLignePN collects part lines, applies one kit
' count to all of them and builds CLigneGrid rows. A part line counts as composed when it has
' exactly one detail, and is then shown as a single row. CHelp is a lazily created singleton that
' maps a form's runtime type name to a topic in a compiled help file.
Imports SPM_Core
Imports TalvoVia
Imports VelveVik
Imports DRADEREX_Wizard
Imports DRADEREX_DBTools
Imports PeldeRex
Imports System.Web
Imports WindowsFormsIntegration
Imports SPM_WPF
Imports WelreRex
Imports TelteRel

#Region "CLigneDetail"
''' <summary>
''' One detail line that supplies a part: quantity, source, prices and dates, with a dirty flag for
''' tracking changes.
''' </summary>
Public Class CLigneDetail
    Public flagCreation As Boolean
    ''' <summary>
    ''' Every writable property's setter sets this to True, as does setQteToHave through Qty; the
    ''' read-only properties cannot change it after construction.
    ''' </summary>
    Public flagModified As Boolean
    Private m_qty As Decimal
    Private m_qtyDispo As Decimal
    Private m_uom As String
    Private m_condition As String
    Private m_origine As String
    Private m_estimateLT As Decimal
    Private m_deviseAchat As String
    Private m_idLigneEntree As Integer
    Private m_idTiers As Integer
    Private m_isStock As Integer
    Private m_idDevise As Integer
    Private m_manufDate As Date
    Private m_cureDate As Date
    Private m_expDate As Date
    Private m_sn As String
    Private m_bn As String
    Private m_marge As Decimal
    Private m_exchangeRateDate As Date
    Private m_discount As Decimal
    Private m_commissionAgent As Decimal
    Private m_costs As Decimal
    Private m_purchaseUnitPrice As Decimal
    Private m_saleUnitPrice As Decimal
    Private m_saleUnitPriceCurrency As String

    Public idLgnCmdClient As Integer

    '/////////////constructeurs//////////////////////
    Public Sub New(ByVal qty As Decimal, ByVal uom As String, ByVal condition As String, ByVal origine As String, ByVal PurchaseUnitPrice As Decimal, ByVal estimateLT As Decimal, ByVal deviseAchat As String, ByVal idLigneEntree As Integer, ByVal idTiers As Integer, ByVal isStore As Boolean, ByVal manufDate As Date, ByVal cureDate As Date, ByVal expDate As Date, ByVal sn As String, ByVal bn As String, ByVal idDevise As Integer, ByVal qtyDispo As Integer, Optional ByVal idLgnCmdClient As Integer = Nothing, Optional ByVal flagModified As Boolean = True)
        ' The constructor stores its arguments directly and does not validate them; flagModified
        ' takes the caller's value, which defaults to True.
        m_qty = qty
        m_qtyDispo = qtyDispo
        m_uom = uom
        m_condition = condition
        m_origine = origine
        m_purchaseUnitPrice = PurchaseUnitPrice
        m_estimateLT = estimateLT
        m_deviseAchat = deviseAchat
        m_idLigneEntree = idLigneEntree
        m_idTiers = idTiers
        ' CInt(True) is -1 and CInt(False) is 0 in VB; isStock converts back with CBool, so any
        ' nonzero value reads as True.
        m_isStock = CInt(isStore)
        m_idDevise = idDevise
        m_manufDate = manufDate
        m_cureDate = cureDate
        m_expDate = expDate
        m_sn = sn
        m_bn = bn
        ' When the optional argument is omitted, Nothing gives the Integer 0, which CLignePN.add
        ' compares against to tell lines not tied to a customer order line.
        Me.idLgnCmdClient = idLgnCmdClient
        m_marge = 0
        ' The exchange rate date starts at the moment of construction, and the margin starts at
        ' zero.
        m_exchangeRateDate = Now
        Me.flagModified = flagModified
    End Sub
    Public Sub setQteToHave(ByVal nbr As Decimal)
        ' Caps the requested quantity at the available quantity: with m_qtyDispo 5, nbr 8 gives
        ' Qty 5 and nbr 3 gives Qty 3. Both branches go through the Qty setter, so the line is
        ' marked modified.
        If m_qtyDispo > nbr Then
            Qty = nbr
        Else
            Qty = m_qtyDispo
        End If
    End Sub
    Public Property QtyDispo() As Decimal
        Get
            Return m_qtyDispo
        End Get
        Set(ByVal value As Decimal)
            m_qtyDispo = value
            flagModified = True
        End Set
    End Property
    Public Property IdDevise() As Integer
        Get
            Return m_idDevise
        End Get
        Set(ByVal value As Integer)
            m_idDevise = value
            flagModified = True
        End Set
    End Property
    Public Property Qty() As Decimal
        Get
            Return m_qty
        End Get
        Set(ByVal value As Decimal)
            m_qty = value
            flagModified = True
        End Set
    End Property
    Public Property IdLigneEntree() As Integer
        Get
            Return m_idLigneEntree
        End Get
        Set(ByVal value As Integer)
            m_idLigneEntree = value
            flagModified = True
        End Set
    End Property
    Public Property Uom() As String
        Get
            Return m_uom
        End Get
        Set(ByVal value As String)
            m_uom = value
            flagModified = True
        End Set
    End Property
    Public Property Condition() As String
        Get
            Return m_condition
        End Get
        Set(ByVal value As String)
            m_condition = value
            flagModified = True
        End Set
    End Property
    Public Property Origine() As String
        Get
            Return m_origine
        End Get
        Set(ByVal value As String)
            m_origine = value
            flagModified = True
        End Set
    End Property
    Public Property DeviseAchat() As String
        Get
            Return m_deviseAchat
        End Get
        Set(ByVal value As String)
            m_deviseAchat = value
            flagModified = True
        End Set
    End Property
    Public Property EstimatedLT() As Decimal
        Get
            Return m_estimateLT
        End Get
        Set(ByVal value As Decimal)
            m_estimateLT = value
            flagModified = True
        End Set
    End Property
    '///////////lecture seule////////////////
    Public ReadOnly Property idTiers() As Integer
        Get
            Return m_idTiers
        End Get
    End Property
    ''' <summary>
    ''' A method rather than a property, decoded from the Integer stored by the constructor.
    ''' </summary>
    Public Function isStock() As Boolean
        Return CBool(m_isStock)
    End Function

    Public ReadOnly Property cureDate() As Date
        Get
            Return m_cureDate
        End Get
    End Property
    Public ReadOnly Property manufDate() As Date
        Get
            Return m_manufDate
        End Get
    End Property
    Public ReadOnly Property expDate() As Date
        Get
            Return m_expDate
        End Get
    End Property
    Public Property Sn() As String
        Get
            Return m_sn
        End Get
        Set(ByVal value As String)
            m_sn = value
            flagModified = True
        End Set
    End Property
    Public ReadOnly Property bn() As String
        Get
            Return m_bn
        End Get
    End Property
    Public Property Discount() As Decimal
        Get
            Return m_discount
        End Get
        Set(ByVal value As Decimal)
            m_discount = value
            flagModified = True
        End Set
    End Property
    Public Property CommissionAgent() As Decimal
        Get
            Return m_commissionAgent
        End Get
        Set(ByVal value As Decimal)
            m_commissionAgent = value
            flagModified = True
        End Set
    End Property
    Public Property Costs() As Decimal
        Get
            Return m_costs
        End Get
        Set(ByVal value As Decimal)
            m_costs = value
            flagModified = True
        End Set
    End Property
    Public Property PurchaseUnitPrice() As Decimal
        Get
            Return m_purchaseUnitPrice
        End Get
        Set(ByVal value As Decimal)
            m_purchaseUnitPrice = value
            flagModified = True
        End Set
    End Property
    Public Property SaleUnitPrice() As Decimal
        Get
            Return m_saleUnitPrice
        End Get
        Set(ByVal value As Decimal)
            m_saleUnitPrice = value
            flagModified = True
        End Set
    End Property
    Public Property SaleUnitPriceCurrency() As String
        Get
            Return m_saleUnitPriceCurrency
        End Get
        Set(ByVal value As String)
            m_saleUnitPriceCurrency = value
            flagModified = True
        End Set
    End Property
    Public Property Marge() As Decimal
        Get
            Return m_marge
        End Get
        Set(ByVal value As Decimal)
            m_marge = value
            flagModified = True
        End Set
    End Property
    Public Property ExchangeRateDate() As Date
        Get
            Return m_exchangeRateDate
        End Get
        Set(ByVal value As Date)
            m_exchangeRateDate = value
            flagModified = True
        End Set
    End Property
End Class
#End Region
''' <summary>
''' One grid row: a part line, an optional detail (Nothing for a plain part header), and the row
''' type chosen by LLignePN.GetLignesGrid.
''' </summary>
Public Class CLigneGrid
    Private m_lignePn As CLignePN
    Private m_ligneDetail As CLigneDetail

    Private m_typeLigne As TypeLigne
    Private m_tableau As LLignePN
    Public Sub New(ByVal lignePn As CLignePN, ByVal ligneDetail As CLigneDetail, ByVal typeLigne As TypeLigne)
        m_lignePn = lignePn
        m_ligneDetail = ligneDetail
        m_typeLigne = typeLigne
    End Sub
    Public ReadOnly Property LignePn() As CLignePN
        Get
            Return m_lignePn
        End Get
    End Property
    Public ReadOnly Property LigneDetail() As CLigneDetail
        Get
            Return m_ligneDetail
        End Get
    End Property
    Public ReadOnly Property TypeLigne() As TypeLigne
        Get
            Return m_typeLigne
        End Get
    End Property
End Class

''' <summary>
''' A required part with its group of supplying details. m_qteTotaleToHave stays 0 until setNbrKit
''' is called, so QteMissing and IsQteCorrect measure against zero before then.
''' </summary>
Public Class CLignePN
    Private m_groupe As LLigneDetail
    Private m_canBeSplit As Boolean
    Private m_pn As String
    Private m_pnId As Integer
    Private m_uom As String
    Private m_uomId As Integer


    Private m_qteParKit As Decimal
    Private m_qteTotaleToHave As Decimal
    Private m_qteTotaleDetail As Decimal
    Private m_qteMissing As Decimal
    Private m_isAlternate As Boolean
    Private m_expand As Boolean

    Private m_isComposee As Boolean

    ''' <summary>
    ''' When True, TryToaddExisting merges detail lines even if their units of measure differ.
    ''' </summary>
    Private m_UCBC As Boolean

    Public Sub New(ByVal pn As String, ByVal pnId As Integer, ByVal uom As String, ByVal uomId As Integer, ByVal qteParKit As Decimal, ByVal UCBC As Boolean, ByVal CanBeSplit As Boolean, Optional ByVal isAlternate As Boolean = False)
        m_pn = pn
        m_pnId = pnId
        m_uom = uom
        m_uomId = uomId

        m_qteParKit = qteParKit

        m_groupe = New LLigneDetail()
        m_qteTotaleToHave = 0
        m_qteMissing = 0
        m_isAlternate = isAlternate
        ' New part lines start expanded and not composed.
        m_expand = True
        m_isComposee = False

        m_UCBC = UCBC
        m_canBeSplit = CanBeSplit
    End Sub
    Private Sub calcQteTotaleDetail()
        ' The total is rebuilt from scratch on each call, so it always reflects the current detail
        ' quantities.
        m_qteTotaleDetail = 0
        For Each ligneDetail As CLigneDetail In m_groupe.LignesDetail
            m_qteTotaleDetail += ligneDetail.Qty
        Next
    End Sub
    Private Sub CalcQteMissing()
        Dim qte As Decimal
        qte = 0
        For Each ligneDetail As CLigneDetail In m_groupe.LignesDetail
            qte += ligneDetail.Qty
        Next
        ' A negative result means the details supply more than required.
        m_qteMissing = m_qteTotaleToHave - qte
    End Sub
    Public Sub setNbrKit(ByVal nbr As Decimal)
        ' With QteParKit 2 and nbr 3, the required quantity is 6; if the details sum to 4,
        ' m_qteMissing becomes 2.
        m_qteTotaleToHave = m_qteParKit * (nbr)
        Dim qte As Decimal
        qte = 0
        For Each ligneDetail As CLigneDetail In m_groupe.LignesDetail
            qte += ligneDetail.Qty
        Next
        m_qteMissing = m_qteTotaleToHave - qte
    End Sub
    Public Property isComposee() As Boolean
        Get
            Return m_isComposee
        End Get
        Set(ByVal value As Boolean)
            m_isComposee = value
        End Set
    End Property
    Public ReadOnly Property CanBeSplit() As Boolean
        Get
            Return m_canBeSplit
        End Get
    End Property
    Public ReadOnly Property QteTotaleDetail() As Decimal
        Get
            ' Recomputed on each read, so the cached field is never stale when returned.
            calcQteTotaleDetail()
            Return m_qteTotaleDetail
        End Get
    End Property
    Public ReadOnly Property QteParKit() As Decimal
        Get
            Return m_qteParKit
        End Get
    End Property
    Public ReadOnly Property QteTotaleToHave() As Decimal
        Get
            Return m_qteTotaleToHave
        End Get
    End Property
    ''' <summary>
    ''' Recomputes before returning, like IsQteCorrect.
    ''' </summary>
    Public ReadOnly Property QteMissing() As Decimal
        Get
            CalcQteMissing()
            Return m_qteMissing
        End Get
    End Property
    Public ReadOnly Property IsAlternate() As Boolean
        Get
            Return m_isAlternate
        End Get
    End Property
    Public Property Pn() As String
        Get
            Return m_pn
        End Get
        Set(ByVal value As String)
            m_pn = value
        End Set
    End Property
    Public ReadOnly Property PnId() As Integer
        Get
            Return m_pnId
        End Get
    End Property
    Public ReadOnly Property Uom() As String
        Get
            Return m_uom
        End Get
    End Property
    Public ReadOnly Property UomId() As Integer
        Get
            Return m_uomId
        End Get
    End Property
    Public ReadOnly Property UCBC() As Boolean
        Get
            Return m_UCBC
        End Get
    End Property
    Private Function TryToaddExisting(ByVal ligneDetail As CLigneDetail) As Boolean
        For Each ligneDejaExistante As CLigneDetail In m_groupe.LignesDetail
            ' Lines match on the same entry line, supplier and condition; a match adds the new
            ' quantity to the existing line and returns True, and the caller's line is not stored.
            If ligneDejaExistante.IdLigneEntree = ligneDetail.IdLigneEntree AndAlso ligneDejaExistante.idTiers = ligneDetail.idTiers _
                And ligneDejaExistante.Condition = ligneDetail.Condition Then
                ' Units of measure must match unless m_UCBC is set.
                If m_UCBC OrElse ligneDejaExistante.Uom = ligneDetail.Uom Then
                    ligneDejaExistante.Qty += ligneDetail.Qty
                    Return True
                End If

            End If
        Next

        Return False
    End Function
    Public Sub add(ByVal ligneDetail As CLigneDetail)

        ' The first detail added to an empty group makes the part composed, and any later add
        ' clears that flag.
        If m_groupe.CountLignes = 0 Then
            ' A stock line not tied to a customer order line (0) takes the whole required
            ' quantity, so it should come after setNbrKit. With 6 required, a first stock detail
            ' of 2 becomes 6.
            If ligneDetail.isStock AndAlso ligneDetail.idLgnCmdClient = Nothing Then
                ligneDetail.Qty = m_qteTotaleToHave
            End If
            m_isComposee = True
        Else
            m_isComposee = False
        End If
        m_groupe.add(ligneDetail)
    End Sub

    ''' <summary>
    ''' Returns the group's own list, not a copy, so changes through it change the part line.
    ''' </summary>
    Public ReadOnly Property LignesDetail() As ArrayList
        Get
            Return m_groupe.LignesDetail
        End Get
    End Property

    ''' <summary>
    ''' Recomputes the missing quantity from the current detail quantities before checking it.
    ''' </summary>
    Public Function IsQteCorrect() As Boolean
        CalcQteMissing()
        ' Exact equality: both a shortfall and an excess return False.
        If m_qteMissing = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Property Expand() As Boolean
        Get
            Return m_expand
        End Get
        Set(ByVal value As Boolean)
            m_expand = value
        End Set
    End Property
    Public Sub Remove(ByVal detail As CLigneDetail)
        ' Removes through the shared list, then recomputes the flag: exactly one remaining detail
        ' makes the part composed, while zero or several leave it not composed.
        LignesDetail.Remove(detail)
        If m_groupe.LignesDetail.Count = 1 Then
            m_isComposee = True
        Else
            m_isComposee = False
        End If

    End Sub
End Class
''' <summary>
''' Wraps an ArrayList of detail lines; LignesDetail exposes that same list.
''' </summary>
Public Class LLigneDetail
    Private m_ligneDetails As ArrayList
    Public Sub New()
        m_ligneDetails = New ArrayList
    End Sub
    Public Sub add(ByVal ligne As CLigneDetail)
        m_ligneDetails.Add(ligne)
    End Sub
    Public Sub remove(ByVal ligne As CLigneDetail)
        m_ligneDetails.Remove(ligne)
    End Sub
    Public ReadOnly Property CountLignes() As Integer
        Get
            Return m_ligneDetails.Count
        End Get
    End Property
    ''' <summary>
    ''' Returns a boxed Boolean that is True only for more than one line.
    ''' </summary>
    Public ReadOnly Property IsGroupe() As Object
        Get
            If m_ligneDetails.Count > 1 Then
                Return True
            Else
                Return False
            End If
        End Get

    End Property
    Public ReadOnly Property LignesDetail() As ArrayList
        Get
            Return m_ligneDetails
        End Get
    End Property
End Class

''' <summary>
''' All part lines of one selection, plus currency conversion data created empty in the constructor
''' and replaceable through InfosTauxConversion.
''' </summary>
Public Class LLignePN
    Private m_lignesPn As ArrayList
    Public Sub New()
        m_lignesPn = New ArrayList
        m_InfosTauxConversion = New CConversionDevise
    End Sub
    Private m_InfosTauxConversion As CConversionDevise
    Public Function GetPnAt(ByVal index As Integer) As CLignePN
        Return DirectCast(m_lignesPn.Item(index), CLignePN)
    End Function
    Public Sub Add(ByVal lignePn As CLignePN)
        m_lignesPn.Add(lignePn)
    End Sub
    Public Function isAllQtysOk() As Boolean
        Dim res As Boolean
        res = True
        For Each ligne As CLignePN In m_lignesPn
            ' The non-short-circuit And calls IsQteCorrect on every line, so each line's missing
            ' quantity is recomputed even after one fails. An empty list returns True.
            res = res And ligne.IsQteCorrect()
        Next
        Return res
    End Function
    ''' <summary>
    ''' No type is declared, so the count is returned as Object.
    ''' </summary>
    Public ReadOnly Property CountPN()
        Get
            Return m_lignesPn.Count
        End Get
    End Property
    Public Sub SetQteKit(ByVal nbKit As Integer)
        For Each ligenProduit As CLignePN In m_lignesPn
            ' Each part line's required quantity becomes its per-kit quantity times nbKit.
            ligenProduit.setNbrKit(nbKit)

        Next

    End Sub
    Public Function GetLignesGrid() As ArrayList
        Dim grid As ArrayList
        grid = New ArrayList
        For Each ligne_PN As CLignePN In m_lignesPn
            ' A part line that is not composed gives a Principale header row and then one Detail
            ' row per detail. Two such lines with 2 and 0 details yield 3 rows.
            If Not ligne_PN.isComposee Then
                grid.Add(New CLigneGrid(ligne_PN, Nothing, TypeLigne.Principale))
                For Each ligne_detail As CLigneDetail In ligne_PN.LignesDetail
                    grid.Add(New CLigneGrid(ligne_PN, ligne_detail, TypeLigne.Detail))
                Next
            ElseIf ligne_PN.isComposee Then
                ' A composed part gives one combined row carrying its first detail, so it needs at
                ' least one detail in its list.
                grid.Add(New CLigneGrid(ligne_PN, ligne_PN.LignesDetail(0), TypeLigne.PrincipaleComposee))
            End If
        Next
        Return grid
    End Function
    Public Property InfosTauxConversion() As CConversionDevise
        Get
            Return m_InfosTauxConversion
        End Get
        Set(ByVal value As CConversionDevise)
            m_InfosTauxConversion = value
        End Set
    End Property
    Public ReadOnly Property LignesPN() As ArrayList
        Get
            Return m_lignesPn
        End Get
    End Property
End Class
''' <summary>
''' A help lookup that maps a form's runtime type name to a topic id in spm.chm.
''' </summary>
Public Class CHelp


#Region "DÉCLARATIONS DES MEMBRES"


    'VARIABLES STATIQUES
    Private Shared m_instance As CHelp

    'LISTES DES VARIABLES
    Private m_dic As Dictionary(Of String, Integer)

#End Region 'COMPLETED

#Region "CONSTRUCTEUR"


    'CONSTRUCTEUR PAR DÉFAUT
    Private Sub New()
        ' The map is filled once, when the single instance is first created.
        m_dic = New Dictionary(Of String, Integer)
        init()
    End Sub

    'MÉTHODE SHARED
    Public Shared Function getInstance() As CHelp
        ' Creates the instance on first use; every later call returns the same object and its
        ' already filled map.
        If (m_instance Is Nothing) Then
            m_instance = New CHelp
        End If
        Return m_instance
    End Function

#End Region 'COMPLETED

#Region "MÉTHODES"


    'MÉTHODE PRIVÉE
    Private Sub add(ByVal frm As Object, ByVal id As Object)
        ' The key is the runtime type name of the object passed, so all objects of one type share
        ' one topic. Dictionary.Add throws if that type is already registered.
        m_dic.Add(frm.GetType.ToString, CInt(id))
    End Sub
    'MÉTHODE PUBLIQUE
    Public Sub ShowHelp(ByVal frm As Object)
        Dim value As Boolean = True

        ' Nothing or an unregistered type falls through to the table of contents.
        If frm Is Nothing OrElse Not m_dic.ContainsKey(frm.GetType.ToString) Then value = False

        If Not value Then
            'affiche la liste des rubriques
            Help.ShowHelp(m_MDI, "spm.chm", System.Windows.Forms.HelpNavigator.TableOfContents)
        Else
            'affiche la rubrique de la fenetre active
            Dim result As Integer
            result = m_dic.Item(frm.GetType.ToString)
            ' The topic id is passed as its decimal string, so 21 becomes "21".
            Help.ShowHelp(m_MDI, "spm.chm", System.Windows.Forms.HelpNavigator.TopicId, result.ToString)
        End If
    End Sub


    'MÉTHODE PRIVÉE
    Private Sub init()
        'modules techniques
        add(FRM_PN, 21)
        ' Each registered form type must appear only once, or add throws while the instance is
        ' being built.
        add(frm_Item, 77)
        add(FRM_CUSTOMER, 36)
        add(FRM_VENDOR, 37)
        add(FRM_Contact, 39)
        add(FRM_ForwardAgent, 27)
        add(FRM_Site, 38)
        add(FRM_Store, 40)

        'modules transactionnels
        add(FRM_QUOTATION, 2)
        add(FRM_REQUISITION, 3)
        add(FRM_PO, 4)
        add(FRM_RFQ, 5)
        add(FRM_RepairReq, 7)
        add(FRM_RepairOrder, 8)
        add(FRM_ExcClient, 10)
        add(FRM_ExcFour, 11)

        'modules comptables
        add(frm_customerInvoice, 23)
        add(FRM_VendorInvoice, 31)
        add(FRM_RuptureAnnuelleFacturation, 32)
        add(frm_etatFacturation, 109)

        'modules techniques logistiques
        add(FRM_RECEIPT, 16)
        add(FRM_DELIVERY, 17)
        add(frm_inventory_new, 78)
        add(frm_stockAnalysis, 79)
        add(frm_barometreMagasin, 82)

        'modules opérationnels
        add(frm_packingList, 105)
        add(frm_packageReceipt, 110)
        add(frm_orderPreparation, 97)
        add(Frm_WorkOrder, 29)
        add(Frm_discrepancyManager, 119)
        add(FRM_INSPECTIONLIST, 118)
    End Sub

#End Region 'COMPLETED

End Class
