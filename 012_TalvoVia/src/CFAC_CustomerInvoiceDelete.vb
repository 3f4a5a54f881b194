''' <summary>
''' Hooks customer-invoice deletion into the CDeleteDoc steps; each overridden step here has an
''' empty body, so none of them does any work of its own.
''' </summary>
Public Class CFAC_CustomerInvoiceDelete
    Inherits CDeleteDoc

    Friend Overrides Sub deleteInternal()

    End Sub

    Friend Overrides Sub deleteResaOnCloture()

    End Sub

    Friend Overrides Function FindProcess() As CProcess

    End Function

    Friend Overrides Function loadInfos() As CDeleteDoc_Infos

    End Function

    Friend Overrides Sub updateLinkedDocOnDelete()
    End Sub

    Friend Overrides Sub updateResaOnDelete()
    End Sub


    Friend Overrides Sub updateStatutAsClosedNotSettled()


    End Sub

End Class
