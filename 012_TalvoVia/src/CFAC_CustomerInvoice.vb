''' <summary>
''' Serves customer invoices to the shared document base, typed on the client invoice dataset, row
''' and list, and keeps a separate dataset of other lines exposed through LGNOther. Saving first
''' rewrites the header row, then saves the header and the other lines into one CSaveReturn.
''' acceptChanges commits the base state before the header row.
''' </summary>
Public Class CFAC_CustomerInvoice
    Inherits CDocServer(Of dts_fac_client, dts_fac_client.TBL_FAC_CLIENTRow, dts_fac_listClient)


#Region "membres"
    Private m_lgnOther As dts_fac_lgnOther
#End Region
#Region "Constructeur"
    Public Sub New()
        MyBase.New(ETypeDocument.ExchangeClient, New CSpiderGridIDs(2164, 2163, 1, 1, 1, 1, 1, 1, 1, 1, 1) With {.IDLGNOther = 3}, 12)

        ' Created empty here, so LGNOther is not Nothing once the object is built.
        m_lgnOther = New dts_fac_lgnOther
    End Sub

#End Region

    Friend Overrides Function save(ByVal idUser As Integer) As CSaveReturn
        ' A zero IDBANETTE is turned into a database null; the null test comes first because
        ' reading a null column of a typed row throws.
        If Not CMD.IsBANETTENull Then
            If CMD.IDBANETTE = 0 Then
                CMD.SetBANETTENull()
            End If
        End If

        Dim r As New CSaveReturn

        r.idCmd = saveCommande(idUser)
        r.idLgnsOther = saveLignesOther(idUser)
        Return r
    End Function
#Region " membres Url "
    Public ReadOnly Property LGNOther() As dts_fac_lgnOther
        Get
            Return m_lgnOther
        End Get
    End Property
#End Region
    Friend Sub LoadLgnOther(ByVal idUser As Integer)

    End Sub
    Private Function saveLignesOther(ByVal iduser As Integer) As ArrayList

    End Function


    Friend Overrides Function closeDocument() As String

    End Function
    Protected Overrides Sub getNewNumdoc(ByVal idUser As Integer, ByVal idsite As Integer)

    End Sub
    Protected Overrides Function getNumdocInfos() As CNumdocInfos

    End Function
    Protected Overrides Property IDCMD() As Integer
        Get
            Return CMD.ID
        End Get
        Set(ByVal Value As Integer)
            CMD.ID = Value
        End Set
    End Property
    Protected Overrides Function isIDCmdNull() As Boolean
        Return CMD.IsIDNull
    End Function


    Public Overrides Sub acceptChanges()
        MyBase.acceptChanges()

        ' The commit is guarded because CMD can be Nothing at this point.
        If Not CMD Is Nothing Then
            CMD.AcceptChanges()
        End If

    End Sub

End Class
