' Picks and applies the per-type behaviour of the customer exchange form FRM_ExcClient. A shared
' factory maps the order's IDEXCTYPE to one of four concrete strategies, and each strategy's
' constructor configures the form at once through a fixed sequence of overridable hooks. The Stock
' and Vendor branches differ in which controls are enabled, which status thresholds trigger
' mandatory-field checks, and when RFDN or invoice loading is allowed. The Costs/NoCosts leaves
' add only a type id, a window title and a print-info object. Validation in the base class reads
' the order row EXC.CMD and line row EXC.Line, marks empty fields on the form's ErrorProvider and
' folds the outcome into a CDocMDI.eResultatValidation.
Imports TalvoVia
Imports SPM_Core

''' <summary>
''' Base strategy holding the form it configures; the init hooks run inside the base constructor,
''' before a leaf class's own field initialisers have run, so hooks must not depend on leaf fields.
''' </summary>
Public MustInherit Class CExcClient_Strategy

    '//Gestion de l'exchange client



    Protected m_frm As FRM_ExcClient
    ''' <summary>
    ''' Print title and document sub-type provider chosen by the leaf class; it is still Nothing
    ''' while the init hooks run.
    ''' </summary>
    Protected m_infosCommunes As CExcClient_Strategy_InfosCommunes



    ''' <summary>
    ''' Hooks called once each, in the order listed in init, while the strategy is being
    ''' constructed; they set form controls and may write to the order and line rows.
    ''' </summary>
    MustOverride Sub enableAndSetDS()
    MustOverride Sub setUsrStatut()
    MustOverride Function getTitle() As String
    Protected MustOverride Sub setExcType()

    MustOverride Sub EnableAndSetTbxFour()


    ''' <summary>
    ''' Minimum IDSTATUT from which verifChampsObligatoires runs the order, line and line-price
    ''' checks; below a threshold that check is skipped entirely and counts as passed.
    ''' </summary>
    Protected MustOverride Function getStatutMiniToCheckCmd() As Integer
    Protected MustOverride Function getStatutMiniToCheckLine() As Integer
    Protected MustOverride Function getStatutMiniToCheckLinePrice() As Integer
    MustOverride Function allowRFDNLoad() As Boolean
    MustOverride Function allowInvoiceLoad() As Boolean
    MustOverride Function isOpenPNMode() As Boolean
    MustOverride Sub setOngletRepairOrVendorMode()

    MustOverride Sub setDefaultRepairType()

    ''' <summary>
    ''' Both getters delegate to the infos object, so they can be used only once the constructor has
    ''' finished.
    ''' </summary>
    Public Function getSousTypeDoc() As String

        Return m_infosCommunes.getSousTypeDoc()

    End Function

    Public Function getTitlePrint() As String
        Return m_infosCommunes.getTitlePrint()
    End Function


    Protected Sub New(frm As FRM_ExcClient, ByVal infosCom As CExcClient_Strategy_InfosCommunes)
        m_frm = frm
        ' init runs before m_infosCommunes is assigned, so no hook can reach print info through
        ' it.
        init()
        m_infosCommunes = infosCom

    End Sub
    ''' <summary>
    ''' Order matters: in non-Edit mode setExcType accepts the order row after enableAndSetDS may
    ''' have cleared DS flags, so those cleared flags are accepted too. setDefaultRepairType runs
    ''' last so its combo value replaces the one EnableAndSetTbxFour sets.
    ''' </summary>
    Private Sub init()
        enableAndSetDS()
        setExcType()
        setUsrStatut()
        EnableAndSetTbxFour()
        setOngletRepairOrVendorMode()
        setDefaultRepairType()
    End Sub


    ''' <summary>
    ''' Each of the four configured constants selects its own leaf class, and any other value
    ''' throws. The returned strategy has already reconfigured the form, so EXC.CMD must be loaded
    ''' before this call.
    ''' </summary>
    Public Shared Function getStrategyByIDExcType(frm As FRM_ExcClient) As CExcClient_Strategy
        '//selon l'id_excType, on choisit la stratégie adéquat.

        'type non existant au départ.
        'Il pourra être créer par un utilisateur. SI c'est le cas, il sera gérer comme les deux type flats. 

        If frm.EXC.CMD.IsIDEXCTYPENull = True Then
            Return New CExcClient_Strategy_Stock_NoCosts(frm)
        ElseIf frm.EXC.CMD.IDEXCTYPE = CConstantesManager.getInstance().ExcClient_FlatStock Then
            Return New CExcClient_Strategy_Stock_NoCosts(frm)
        ElseIf frm.exc.CMD.IDEXCTYPE = CConstantesManager.getInstance().ExcClient_FlatCostStock Then
            Return New CExcClient_Strategy_Stock_Costs(frm)
        ElseIf frm.exc.CMD.IDEXCTYPE = CConstantesManager.getInstance().ExcClient_FlatVendor Then
            Return New CExcClient_Strategy_Vendor_NoCosts(frm)
        ElseIf frm.exc.CMD.IDEXCTYPE = CConstantesManager.getInstance().ExcClient_FlatCostVendor Then
            Return New CExcClient_Strategy_Vendor_Costs(frm)
        Else
            Throw New Exception("CExcClient_Strategy.getStrategyByIDExcType : type non géré.")
        End If

    End Function


    ''' <summary>
    ''' Clears previous marks, then runs each check whose threshold IDSTATUT has reached. Example:
    ''' if the status reaches the order threshold but not the line thresholds, only verifCmd runs,
    ''' and a missing customer alone yields NotOk.
    ''' </summary>
    Public Function verifChampsObligatoires() As CDocMDI.eResultatValidation

        Dim bCmdStatus As Boolean = True
        Dim bLineStatus As Boolean = True
        Dim resultLineStatusPrice As CDocMDI.eResultatValidation = CDocMDI.eResultatValidation.Ok
        Dim resultMarkup As Boolean = True
        Dim resultDocMDI As CDocMDI.eResultatValidation = CDocMDI.eResultatValidation.Ok

        resetErrorProvider()
        ' When it runs, verifCmd also commits pending binding edits, so the line checks below read
        ' the latest control values.
        If m_frm.EXC.CMD.IDSTATUT >= getStatutMiniToCheckCmd() Then bCmdStatus = verifCmd()
        If m_frm.EXC.CMD.IDSTATUT >= getStatutMiniToCheckLine() Then bLineStatus = verifLine()
        If m_frm.EXC.CMD.IDSTATUT >= getStatutMiniToCheckLinePrice() Then resultLineStatusPrice = verifLinePrice()


        ' An order or line failure overrides the price result; otherwise the price result passes
        ' through, and it carries checkMarkup's outcome when all price fields are filled.
        If bCmdStatus = False Or bLineStatus = False Then
            Return CDocMDI.eResultatValidation.NotOk
        Else
            Return resultLineStatusPrice
        End If

    End Function

    ''' <summary>
    ''' Each missing field is marked and the scan continues, so every empty control is flagged in
    ''' one pass. With no line loaded, only the PN chooser is marked and False is returned at once.
    ''' </summary>
    Protected Overridable Function verifLine() As Boolean
        '//Verification des données pour sauvegardes d'une ligne
        Dim bResult As Boolean = True
        'Output
        Dim tblLine As DTS_Exc_LgnCmdClient.TBL_EXC_LGNCMDCLIENTRow

        If m_frm.EXC.Ligne Is Nothing Then
            setErrorProvider(m_frm.btn_choosepn)
            Return False
        End If

        tblLine = m_frm.EXC.Line

        If tblLine.IsIDINCOTERMNull() Then
            setErrorProvider(m_frm.cbx_incoterms)
            bResult = False
        End If

        If tblLine.IsIDREFNull Then
            setErrorProvider(m_frm.PNTextBox)
            bResult = False
        End If

        ' The exchange-rate date is never flagged: an empty one is filled from the date picker, so
        ' this check can modify the row.
        If tblLine.IsEXCHANGERATEDATENull = True Then
            tblLine.EXCHANGERATEDATE = m_frm.dtp_exchangeratedate.Value
        End If

        If tblLine.IsLEADTIME_RETURNFROMCUSTOMERNull() Then
            setErrorProvider(m_frm.tbx_returnLeadTime)
            bResult = False
        End If

        If tblLine.IsLEADTIME_SENDTOCUSTOMERNull() Then
            setErrorProvider(m_frm.tbx_DeliveryLeadTime)
            bResult = False
        End If

        tblLine = Nothing
        Return bResult
    End Function

    ''' <summary>
    ''' Marks missing prices and currencies the same way as verifLine, and also requires the TVA on
    ''' the order row. Returns Ok when no line is loaded; both branches use the same status for the
    ''' line and price thresholds, so verifLine has already produced NotOk in that case.
    ''' </summary>
    Private Function verifLinePrice() As CDocMDI.eResultatValidation
        '//Verification des champs Exchange price
        '//Return: True si tous les champs sont remplis


        Dim bResult As Boolean = True
        Dim resultMarkup As CDocMDI.eResultatValidation = CDocMDI.eResultatValidation.Ok
        'Output
        Dim tblLine As DTS_Exc_LgnCmdClient.TBL_EXC_LGNCMDCLIENTRow

        If m_frm.EXC.Ligne Is Nothing Then
            setErrorProvider(m_frm.btn_choosepn)
            Return CDocMDI.eResultatValidation.Ok
        End If
        tblLine = m_frm.EXC.Line

        If tblLine.IsPRIXUNITANull Then
            setErrorProvider(m_frm.PRIXUNITATextBox)
            bResult = False
        End If
        If tblLine.IsPRIXUNITVNull Then
            setErrorProvider(m_frm.PRIXUNITVTextBox)
            bResult = False
        End If
        If tblLine.IsIDDEVISEANull Then
            setErrorProvider(m_frm.IDDEVISEAComboBox)
            bResult = False
        End If
        If tblLine.IsIDDEVISEVNull Then
            setErrorProvider(m_frm.IDDEVISEVComboBox)
            bResult = False
        End If
        If m_frm.exc.CMD.IsIDTVANull Then
            setErrorProvider(m_frm.cbx_tva)
            bResult = False
        End If

        ' checkMarkup is consulted only when every price field is present, and its result becomes
        ' this method's result.
        If bResult = True Then
            resultMarkup = m_frm.checkMarkup
        End If

        tblLine = Nothing

        If bResult = False Then
            Return CDocMDI.eResultatValidation.NotOk
        Else
            Return resultMarkup
        End If

    End Function

    ''' <summary>
    ''' Removes the marks from the previous run, so a field that has since been filled loses its
    ''' icon.
    ''' </summary>
    Protected Sub resetErrorProvider()
        m_frm.ErrorProvider.Clear()
        m_frm.AlertProvider.Clear()
    End Sub

    ''' <summary>
    ''' Attaches the localized compulsory-field message. Callers spell it setErrorProvider, which
    ''' resolves here because VB names are case-insensitive.
    ''' </summary>
    Protected Sub SetErrorProvider(ByVal ctrl As Control)

        m_frm.ErrorProvider.SetError(ctrl, GetLocalStr("Various_FieldCompulsory"))

    End Sub

    Private Function verifCmd() As Boolean
        '//Vérification des données de la commande
        'Return: True si les données sont valides.


        Dim bResult As Boolean = True
        'Output
        Dim tblCmd As DTS_Exc_CmdClient.TBL_EXC_CMDCLIENTRow

        ' EndEdit pushes values still being edited in bound controls into the order and line rows
        ' before they are read.
        m_frm.Bind_Cmd.EndEdit()
        m_frm.Bind_Line.EndEdit()

        tblCmd = m_frm.EXC.CMD

        ' A customer id of 0 counts as missing, the same as null.
        If tblCmd.IsIDTIERS_CUSTOMERNull OrElse tblCmd.IDTIERS_CUSTOMER = 0 Then
            setErrorProvider(m_frm.TBT_Customer)
            bResult = False
        End If

        ' Both dates fall back to their pickers instead of being flagged.
        If tblCmd.IsDATECMDNull Then tblCmd.DATECMD = m_frm.DTP_DATE.Value

        If tblCmd.IsDATERECEPTIONCMDNull Then tblCmd.DATERECEPTIONCMD = m_frm.DTP_DateReception.Value

        If tblCmd.IsIDCRITICITENull Then
            setErrorProvider(m_frm.cbx_PriorityLevels)
            bResult = False
        End If

        If tblCmd.IsIDCURRENCYNull Then
            setErrorProvider(m_frm.CBX_CURRENCY)
            bResult = False
        End If


        If tblCmd.IsIDOUTLETNull Then
            setErrorProvider(m_frm.CBX_SITE)
            bResult = False
        End If
        tblCmd = Nothing


        Return bResult
    End Function


    
End Class

''' <summary>
''' Stock branch: the DS check boxes are locked off, the repair type and station are chosen per
''' line, and extra line checks apply from EnAttenteDeCreationRO.
''' </summary>
Public MustInherit Class CExcClient_Strategy_Stock
    Inherits CExcClient_Strategy

    Protected Sub New(frm As FRM_ExcClient, infosComm As CExcClient_Strategy_InfosCommunes)
        MyBase.New(frm, infosComm)
    End Sub

    ''' <summary>
    ''' Id written to IDEXCTYPE by setExcType; each leaf returns the constant that the factory maps
    ''' back to that same leaf.
    ''' </summary>
    Protected MustOverride Function getIDType() As Integer


#Region "Implémentation des méthodes abstraites"

    ''' <summary>
    ''' Forces each DSTO flag to False only when it is True, so a null flag stays null. Both check
    ''' boxes are then disabled so the user cannot set them again.
    ''' </summary>
    Overrides Sub enableAndSetDS()

        If m_frm.Exc.CMD.IsDSTOCUSTOMERNull() = False AndAlso m_frm.exc.CMD.DSTOCUSTOMER = True Then
            m_frm.exc.CMD.DSTOCUSTOMER = False
        End If

        If m_frm.Exc.CMD.IsDSTOFOURNull() = False AndAlso m_frm.Exc.CMD.DSTOFOUR = True Then
            m_frm.exc.CMD.DSTOFOUR = False
        End If

        m_frm.chk_DSToCustomer.Enabled = False
        m_frm.chk_DSToRepairShop.Enabled = False

    End Sub

    ''' <summary>
    ''' Does nothing when no line is loaded. With a line, the repair type combo is enabled, but the
    ''' repair station box opens only once IDLGNE is set, the field whose absence verifLine reports
    ''' on the PN infos button.
    ''' </summary>
    Public Overrides Sub EnableAndSetTbxFour()


        If m_frm.exc.Ligne Is Nothing = False Then


            m_frm.lbl_four.Text = GetLocalStr("Header_RepairStation")
            m_frm.cbx_repairtypes.Enabled = True

            If m_frm.EXC.Line.IsIDLGNENull = False Then
                m_frm.tbx_repairStation.Enabled = True

            Else
                m_frm.tbx_repairStation.Enabled = False
            End If
        End If
    End Sub


    Public Overrides Sub setUsrStatut()
        m_frm.Usr_Exc_Status1.setEXCStock(m_frm)
    End Sub

    Protected Overrides Sub setExcType()
        '//Si sauvegarde avec PN commandé, le mode ouverture est edit, donc l'ExcType ne doit pas être changé.
        ' Outside Edit mode, the type is set and accepted so that it alone does not leave the
        ' order row marked as modified. In Edit mode, the order keeps the type it was loaded with
        ' (or that the PN infos gave it), so a reopened order is not marked as modified.
        If m_frm.ModeOuverture <> ModeOuverture.Edit Then
            m_frm.EXC.CMD.IDEXCTYPE = getIDType()
            ' AcceptChanges accepts every pending change on the order row, not only IDEXCTYPE.
            m_frm.EXC.CMD.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Order fields are checked from EnCreation on; line and price fields from
    ''' EnAttenteDeValidation on.
    ''' </summary>
    Protected Overrides Function getStatutMiniToCheckCmd() As Integer
        Return TalvoVia.Statut.EXC_Stock.EnCreation
    End Function

    Protected Overrides Function getStatutMiniToCheckLine() As Integer
        Return TalvoVia.Statut.EXC_Stock.EnAttenteDeValidation
    End Function

    ''' <summary>
    ''' Runs the base checks first, then adds stock-only ones. The early return repeats the base's
    ''' no-line case because tblLine would otherwise be Nothing below.
    ''' </summary>
    Protected Overrides Function verifLine() As Boolean

        Dim bResult As Boolean = MyBase.verifLine()

        'Output
        Dim tblLine As DTS_Exc_LgnCmdClient.TBL_EXC_LGNCMDCLIENTRow

        If m_frm.EXC.Ligne Is Nothing Then
            setErrorProvider(m_frm.btn_choosepn)
            Return False
        End If
        tblLine = m_frm.EXC.Line
        If tblLine.IsIDLGNENull() Then
            setErrorProvider(m_frm.btn_pnInfos)
            bResult = False
        End If

        ' From EnAttenteDeCreationRO on, the line must also name its repair station (IDTIERS_FOUR)
        ' and repair type.
        If m_frm.EXC.CMD.IDSTATUT >= TalvoVia.Statut.EXC_Stock.EnAttenteDeCreationRO Then

            If tblLine.IsIDTIERS_FOURNull Then
                setErrorProvider(m_frm.tbx_repairStation)
                bResult = False
            End If
            If tblLine.IsIDREPAIRTYPENull Then
                setErrorProvider(m_frm.cbx_repairtypes)
                bResult = False
            End If

        End If

        tblLine = Nothing
        Return bResult


    End Function

    ''' <summary>
    ''' Inclusive bound: loading is allowed already at EnAttenteDeReception.
    ''' </summary>
    Overrides Function allowRFDNLoad() As Boolean

        Return (m_frm.EXC.CMD.IDSTATUT >= TalvoVia.Statut.EXC_Stock.EnAttenteDeReception)

    End Function

    ''' <summary>
    ''' True from EnAttenteDeValidation on, and only while a line is loaded.
    ''' </summary>
    Overrides Function isOpenPNMode() As Boolean
        Return (m_frm.EXC.CMD.IDSTATUT >= TalvoVia.Statut.EXC_Stock.EnAttenteDeValidation And m_frm.EXC.Ligne Is Nothing = False)
    End Function

    Overrides Sub setOngletRepairOrVendorMode()
        m_frm.Tab_RepairAddress.Text = GetLocalStr("Header_RepairShop")
    End Sub

    Protected Overrides Function getStatutMiniToCheckLinePrice() As Integer
        Return TalvoVia.Statut.EXC_Stock.EnAttenteDeValidation
    End Function

    ''' <summary>
    ''' Strict bound: at EnAttenteDeExpedition itself, invoices cannot yet be loaded.
    ''' </summary>
    Overrides Function allowInvoiceLoad() As Boolean
        Return m_frm.exc.CMD.IDSTATUT > TalvoVia.Statut.EXC_Stock.EnAttenteDeExpedition
    End Function

    ''' <summary>
    ''' Nothing to preset; the stock branch leaves the repair type combo enabled for the user.
    ''' </summary>
    Public Overrides Sub setDefaultRepairType()
        'rien.
    End Sub

    
#End Region
End Class

''' <summary>
''' Stock with costs: pairs the FlatCostStock id with the Cost print infos.
''' </summary>
Public Class CExcClient_Strategy_Stock_Costs
    Inherits CExcClient_Strategy_Stock

    Sub New(frm As FRM_ExcClient)
        MyBase.New(frm, New CExcClient_Strategy_InfosCommunes_Cost)
    End Sub

    Protected Overrides Function getIDType() As Integer
        Return CConstantesManager.getInstance().ExcClient_FlatCostStock()
    End Function

    Overrides Function getTitle() As String
        Return GetLocalStr("Title_ExcClientStockCost")
    End Function
End Class

''' <summary>
''' Flat stock: pairs the FlatStock id with the Flat print infos; the factory also uses this class
''' when IDEXCTYPE is null.
''' </summary>
Public Class CExcClient_Strategy_Stock_NoCosts
    Inherits CExcClient_Strategy_Stock


    Sub New(frm As FRM_ExcClient)
        MyBase.New(frm, New CExcClient_Strategy_InfosCommunes_Flat)
    End Sub

    Protected Overrides Function getIDType() As Integer
        Return CConstantesManager.getInstance().ExcClient_FlatStock()
    End Function

    Overrides Function getTitle() As String
        Return GetLocalStr("Title_ExcClientStockFlat")
    End Function
End Class


''' <summary>
''' Vendor branch: the DS check boxes are available, the repair type is fixed to Vendor, and the
''' supplier box is read-only.
''' </summary>
Public MustInherit Class CExcClient_Strategy_Vendor
    Inherits CExcClient_Strategy

    Protected Sub New(frm As FRM_ExcClient, infosComm As CExcClient_Strategy_InfosCommunes)
        MyBase.New(frm, infosComm)
    End Sub

    Protected MustOverride Function getIDType() As Integer


#Region "Implémentation des méthodes abstraites"

    Overrides Sub enableAndSetDS()

        ' Only enables the boxes; existing DSTO values are left as they are.
        m_frm.chk_DSToRepairShop.Enabled = True
        m_frm.chk_DSToCustomer.Enabled = True

    End Sub

    ''' <summary>
    ''' Clears the line's repair type and resets the combo, then restores the line's clean state if
    ''' needed. bChange is True only when the line had no pending changes beforehand, so an
    ''' untouched line stays unmodified, while a line already being edited keeps the reset as a
    ''' change.
    ''' </summary>
    Public Overrides Sub EnableAndSetTbxFour()
        Dim bChange As Boolean

        m_frm.lbl_four.Text = GetLocalStr("Header_Vendor")

        If m_frm.EXC.Ligne Is Nothing = False Then
            bChange = (m_frm.EXC.Ligne.GetChanges Is Nothing)

            m_frm.EXC.Line.SetIDREPAIRTYPENull()
            m_frm.cbx_repairtypes.SelectedValue = eRepairType.Undefined
            If bChange = True Then
                m_frm.EXC.Ligne.AcceptChanges()
            End If
        End If


        m_frm.cbx_repairtypes.Enabled = False
        m_frm.tbx_repairStation.Enabled = False
        ' Shows the stored supplier in the locked box; without IDTIERS_FOUR the box is left as it
        ' was.
        If m_frm.EXC.Ligne Is Nothing = False AndAlso m_frm.EXC.Line.IsIDTIERS_FOURNull = False Then m_frm.tbx_repairStation.initIdTiers(m_frm.EXC.Line.IDTIERS_FOUR)

    End Sub


    Protected Overrides Sub setExcType()
        '//Si sauvegarde avec PN commandé, le mode ouverture est edit, donc l'ExcType ne doit pas être changé.
        If m_frm.ModeOuverture <> ModeOuverture.Edit Then
            m_frm.EXC.CMD.IDEXCTYPE = getIDType()
            ' As in the stock branch, this also accepts any other pending change on the order row.
            m_frm.EXC.CMD.AcceptChanges()
        End If
    End Sub


    Public Overrides Sub setUsrStatut()
        m_frm.Usr_Exc_Status1.setEXCVendor(m_frm)
    End Sub


    Protected Overrides Function getStatutMiniToCheckCmd() As Integer

        Return TalvoVia.Statut.EXC_Vendor.EnCreation
    End Function

    Protected Overrides Function getStatutMiniToCheckLine() As Integer
        Return TalvoVia.Statut.EXC_Vendor.EnAttenteDeValidation
    End Function

    ''' <summary>
    ''' Strict bound after EnAttenteDeCreationEO, unlike the stock branch's inclusive
    ''' EnAttenteDeReception.
    ''' </summary>
    Overrides Function allowRFDNLoad() As Boolean
        Return (m_frm.EXC.CMD.IDSTATUT > TalvoVia.Statut.EXC_Vendor.EnAttenteDeCreationEO)
    End Function



    Overrides Function isOpenPNMode() As Boolean
        Return (m_frm.EXC.CMD.IDSTATUT >= TalvoVia.Statut.EXC_Vendor.EnAttenteDeValidation And m_frm.EXC.Ligne Is Nothing = False)
    End Function

    Overrides Sub setOngletRepairOrVendorMode()
        m_frm.Tab_RepairAddress.Text = GetLocalStr("Header_Vendor")
    End Sub

    Protected Overrides Function getStatutMiniToCheckLinePrice() As Integer
        Return TalvoVia.Statut.EXC_Vendor.EnAttenteDeValidation
    End Function

    Overrides Function allowInvoiceLoad() As Boolean
        Return m_frm.exc.CMD.IDSTATUT > TalvoVia.Statut.EXC_Vendor.EnAttenteDeExpedition
    End Function

    ''' <summary>
    ''' Runs after EnableAndSetTbxFour in init, so the combo ends on Vendor even though that hook
    ''' had just reset it to Undefined.
    ''' </summary>
    Public Overrides Sub setDefaultRepairType()
        m_frm.cbx_repairtypes.SelectedValue = eRepairType.Vendor
    End Sub
    


#End Region

End Class

''' <summary>
''' Vendor with costs: pairs the FlatCostVendor id with the Cost print infos.
''' </summary>
Public Class CExcClient_Strategy_Vendor_Costs
    Inherits CExcClient_Strategy_Vendor

    Sub New(frm As FRM_ExcClient)
        MyBase.New(frm, New CExcClient_Strategy_InfosCommunes_Cost)
    End Sub

    Protected Overrides Function getIDType() As Integer
        Return CConstantesManager.getInstance().ExcClient_FlatCostVendor()
    End Function

    Overrides Function getTitle() As String
        Return GetLocalStr("Title_ExcClientVendorCost")
    End Function

End Class

''' <summary>
''' Flat vendor: pairs the FlatVendor id with the Flat print infos.
''' </summary>
Public Class CExcClient_Strategy_Vendor_NoCosts
    Inherits CExcClient_Strategy_Vendor

    Sub New(frm As FRM_ExcClient)
        MyBase.New(frm, New CExcClient_Strategy_InfosCommunes_Flat)
    End Sub

    Protected Overrides Function getIDType() As Integer
        Return CConstantesManager.getInstance().ExcClient_FlatVendor()
    End Function

    Overrides Function getTitle() As String
        Return GetLocalStr("Title_ExcClientVendorFlat")
    End Function

End Class

''' <summary>
''' Print metadata that depends only on costed versus flat, shared by the stock and vendor leaves.
''' </summary>
Public MustInherit Class CExcClient_Strategy_InfosCommunes

    MustOverride Function getTitlePrint() As String
    MustOverride Function getSousTypeDoc() As String

End Class

''' <summary>
''' Returns the same sub-type string as the flat variant; only the print title differs.
''' </summary>
Public Class CExcClient_Strategy_InfosCommunes_Cost
    Inherits CExcClient_Strategy_InfosCommunes

    Overrides Function getSousTypeDoc() As String
        Return "BD_ExchangeFLAT"
    End Function

    Overrides Function getTitlePrint() As String
        Return "Exchange plus cost quotation".ToUpper()
    End Function

End Class

Public Class CExcClient_Strategy_InfosCommunes_Flat
    Inherits CExcClient_Strategy_InfosCommunes

    Overrides Function getSousTypeDoc() As String
        Return "BD_ExchangeFLAT"
    End Function

    Overrides Function getTitlePrint() As String
        Return "flat exchange quotation".ToUpper()
    End Function

End Class

''' <summary>
''' Repair types (CONST_REPAIRTYPE.ID) that the exchange strategies set on the line; Undefined
''' matches no row and leaves the combo empty.
''' </summary>
Public Enum eRepairType
    Undefined = 0
    Vendor = 1
End Enum
