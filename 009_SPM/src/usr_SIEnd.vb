' Final wizard step: on Next it creates bin numbers from the import results for the chosen store,
' then opens a new receipt form as an MDI child, filled from the import object and DtsFin.
Imports SPM_Core

Public Class usr_SIEnd
    Inherits AMS_Wizard.USR_Wizard
    Dim m_obj As CWiz_StockImportObject

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Importation report"
        End Get
    End Property

    Public Overrides Sub onGoNext()
        DebutAttente()

        rs_PN.createBinNumber_StockImport(m_obj.Result, m_obj.IDStore, m_obj.BinUpdateMode, User.IDUser)

        Dim f As New FRM_RECEIPT
        f.Mode = SPM_Core.Module1.ModeOuverture.Creation
        f.IDReception = 0

        f.MdiParent = m_MDI
        f.FenetreParent = m_MDI

        If f.open Then
            f.CreateRF_FromStockImport(m_obj, m_obj.DtsFin)
            f.Show()
        End If
        FinAttente(False)

    End Sub

    Private Sub usr_SIEnd_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' onGoNext relies on m_obj, so Load must have run before it.
        m_obj = m_process.DataObject
    End Sub
End Class
