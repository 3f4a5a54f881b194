' Sets up the repair-order form: it checks price fields, enables the customer-reference and
' warranty boxes by order status, stops actions while changes are unsaved, and shows the selected
' currency on the amount labels.
Imports SPM.Core
Imports SPM.DMS
Imports SPM.GMAO
Imports TalvoVia

Partial Public Class FRM_RepairOrder
    Inherits SPM.CDocMDI

    Private WithEvents m_calcul As CCalculPrix
#Region "properties"
    Public Overrides Function getTypeDocument() As TypeDocument
        Return TypeDocument.REPAIR_ORDER
    End Function


#End Region


#Region "initialisation"
    Private Sub initValidator()
        ' Each price, tax and total box gets the same GREATER_OR_EQUAL rule through the shared
        ' m_validator.
        m_validator.add(PRIXUNITATextBox, DefaultValidators.GREATER_OR_EQUAL)

        m_validator.add(tbx_Total, DefaultValidators.GREATER_OR_EQUAL)
        m_validator.add(tbx_TotalTva, DefaultValidators.GREATER_OR_EQUAL)
        m_validator.add(tbx_Tva, DefaultValidators.GREATER_OR_EQUAL)
        m_validator.add(tbx_laborPrice, DefaultValidators.GREATER_OR_EQUAL)
        m_validator.add(tbx_sparesPrice, DefaultValidators.GREATER_OR_EQUAL)
    End Sub


    Private Sub initRefShopField()
        ' The box can be edited only once the status ranks above EnAttenteQuotation, so this
        ' depends on the numeric order of Statut.RO values.
        TBX_CUSTOMER_REF.Enabled = m_ro.CMD.IDSTATUT > Statut.RO.EnAttenteQuotation


    End Sub

    Private Sub initWarrantyPeriod()
        ' One flag drives all three warranty boxes, using the same status threshold as the
        ' customer reference.
        Dim bStat As Boolean = m_ro.CMD.IDSTATUT > Statut.RO.EnAttenteQuotation
        tbx_warranty_month.Enabled = bStat
        tbx_warranty_hours.Enabled = bStat
        tbx_warranty_cycles.Enabled = bStat
    End Sub
#End Region

#Region "messages"


    Private Function showSaveMessage() As Boolean
        Dim rslt As Boolean = True
        ' Ending the edit first lets pending input count toward isModified.
        endEdit()
        If m_ro.isModified() Then

            MessageBox.Show(GetLocalStr("Error_MustSave"), GetLocalStr("Title_RepairOrder"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' False tells the caller to stop until the order is saved.
            rslt = False
        End If


        Return rslt

    End Function

#End Region

    Private Sub updateLabelsDevises()

        lbl_Devise1.Text = CBX_CURRENCY.Text
        lbl_Devise2.Text = CBX_CURRENCY.Text
        lbl_Devise3.Text = CBX_CURRENCY.Text
        lbl_devise4.Text = CBX_CURRENCY.Text
    End Sub


    Private Sub calcFrais()

    End Sub

End Class
