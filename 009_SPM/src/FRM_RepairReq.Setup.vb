' Sets up the repair-request form: it reports its document type, registers its price and total
' text boxes with m_validator under an allowed-value rule, and fills the customer-choice combo box
' with three localized options.
Imports TalvoVia
Imports SPM_DBUpdater

Partial Public Class FRM_RepairReq
    Inherits SPM.CDocMDI

#Region "Attributs"
#End Region

#Region "Méthodeqs"


    Public Overrides Function getTypeDocument() As TalvoVia.TypeDocument
        Return TypeDocument.repairRequest
    End Function

  Private Sub initValidator()
    m_validator.add(PRIXUNITATextBox, EValueTypeAllowed.positive)
    m_validator.add(PRIXUNITVTextBox, EValueTypeAllowed.positive)
    ' Unlike the other seven boxes, which use EValueTypeAllowed.positive, the markup box is
    ' registered with EValueTypeAllowed.nul.
    m_validator.add(tbx_markup, EValueTypeAllowed.nul)
    m_validator.add(tbx_Total, EValueTypeAllowed.positive)
    m_validator.add(tbx_TotalTva, EValueTypeAllowed.positive)
    m_validator.add(tbx_Tva, EValueTypeAllowed.positive)
    m_validator.add(tbx_laborPrice, EValueTypeAllowed.positive)
    m_validator.add(tbx_sparesPrice, EValueTypeAllowed.positive)
  End Sub

  Private Sub initCbxChoixClient()
    ' Clearing first keeps repeated calls from duplicating entries, and the adding order fixes
    ' each option's index, 0 to 2.
    cbx_CustomerChoice.Items.Clear()
    cbx_CustomerChoice.Items.Add(GetLocalStr("OkToRepair"))
    cbx_CustomerChoice.Items.Add(GetLocalStr("AskForReturn"))
    cbx_CustomerChoice.Items.Add(GetLocalStr("Scrap"))
  End Sub

#End Region

End Class
