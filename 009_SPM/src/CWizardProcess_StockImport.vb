' Defines the stock import wizard. The constructor passes the shared data object and a title to
' the base wizard and registers its pages with addStep in the order they are listed, from
' usr_SIWelcome to usr_SIEnd.
Imports DRADEREX_Wizard
Imports System.Data.SqlClient


Public Class CWizardProcess_StockImport
    Inherits CWizardProcess



    Public Sub New(ByVal dataObject As Object)
        MyBase.New(dataObject, "Stock import", My.Resources.operator_48)

        addStep(New usr_SIWelcome, True)

        addStep(New usr_SIImport, True)
        addStep(New usr_SIPN, True)
        addStep(New usr_SIPn_confirmation, True)

        addStep(New usr_SIQty, True)
        addStep(New usr_SIUOM, True)
        addStep(New usr_SIUOMConfirmation, True)

        addStep(New usr_SISN, True)
        addStep(New usr_SIBN, True)

        addStep(New usr_SIIN, True)
        addStep(New usr_SICond, True)
        addStep(New usr_SIPrice, True)
        addStep(New usr_SIDevise, True)

        addStep(New usr_SIBin, True)


        addStep(New usr_SIOutlet, True)

        addStep(New usr_SIPreview, True)
        addStep(New usr_SIEnd, True)

    End Sub

    ''' <summary>
    ''' Whatever the exception, the same localized file-in-use message is returned; ex is not
    ''' inspected.
    ''' </summary>
    Public Overrides Function getErrorText(ByVal ex As System.Exception) As String
        Return GetLocalStr("Error_FileUsedByAnotherProcess")
    End Function

End Class
