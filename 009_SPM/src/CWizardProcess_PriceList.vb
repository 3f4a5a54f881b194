' Defines the price list import wizard. The constructor registers thirteen steps with addStep, and
' the call order is the order in which they run, from usr_pl_welcome through import, confirmation,
' update mode and preview to usr_fin.
Imports DRADEREX_Wizard
Public Class CWizardProcess_PriceList
    Inherits DRADEREX_Wizard.CWizardProcess

    ''' <summary>
    ''' Returns the same localized file-in-use message for any exception, without reading ex.
    ''' </summary>
    Public Overrides Function getErrorText(ByVal ex As System.Exception) As String
        Return getLocalStr("Error_FileUsedByAnotherProcess")
    End Function
    Public Sub New(ByVal dataobject As Object)
        MyBase.New(dataobject, "Price list import", My.Resources.salesman_48)
        Me.addStep(New usr_pl_welcome, True)
        Me.addStep(New usr_import, True)
        Me.addStep(New usr_pn(), True)
        Me.addStep(New usr_pn_confirmation(), True)
        Me.addStep(New usr_tarif(), True)
        Me.addStep(New usr_tarif_confirmation(), True)
        Me.addStep(New usr_PLIUOM(), True)
        Me.addStep(New usr_PLIUOMConfirmation(), True)
        Me.addStep(New usr_leadtime(), True)
        Me.addStep(New usr_otherInfos(), True)
        Me.addStep(New usr_pl_updateMode(), True)
        Me.addStep(New usr_preview(), True)
        Me.addStep(New usr_fin(), True)
    End Sub
End Class
