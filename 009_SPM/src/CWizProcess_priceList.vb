''' <summary>
''' Builds the price-list import wizard by passing the data object, a title and an icon to the base
''' wizard, then registering its step controls in display order. The three price-layout steps
''' (vertical, horizontal MOQ, horizontal price) are registered with False, and every other step is
''' registered with True. getErrorText ignores the exception it receives and always returns the
''' localized "file used by another process" message.
''' </summary>
Public Class CWizProcess_priceList
    Inherits DRADEREX_Wizard.CWizardProcess


    ''' <summary>
    ''' Constructeur de la classe
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal dataobject As Object)

        MyBase.New(dataobject, "Price list import", My.Resources.salesman_48)


        addStep(New usr_pl_welcome, True)
        addStep(New usr_pl_chooseFile, True)
        addStep(New usr_pl_selectPN, True)

        addStep(New usr_pl_selectPN_confirmation, True)

        addStep(New usr_pl_choice_priceMode, True)


        addStep(New usr_pl_price_vertical, False)
        addStep(New usr_pl_price_horizontal_MOQ, False)
        addStep(New usr_pl_price_horizontal_price, False)

        addStep(New usr_tarif_confirmation, True)

        addStep(New usr_pl_uom, True)
        addStep(New usr_pl_uom_confirmation, True)
        addStep(New usr_pl_leadtime, True)
        addStep(New usr_otherInfos, True)
        addStep(New usr_pl_updateMode, True)
        addStep(New usr_preview, True)
        addStep(New usr_pl_fin, True)
    End Sub

    Public Overrides Function getErrorText(ByVal ex As System.Exception) As String
        Return GetLocalStr("Error_FileUsedByAnotherProcess")
    End Function
End Class
