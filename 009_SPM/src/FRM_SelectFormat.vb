' Lets the user choose a document-number format for an order sub-type, then either take the next
' number or reuse a listed unused one. The constructor stores the document type, sub-type and
' site. Load formats the grid and fills the format combo from webDocType according to the
' sub-type. Each change of the combo selection calls AfficheInfos, which fetches the next number
' and the unused numbers for that format. BTN_SELECT closes the form with DialogResult.Yes, and
' the caller then reads getNumber; FenetreParent must be set before Load when the sub-type is
' ExcClient.
Imports FarPoint.Win.Spread

''' <summary>
''' formulaire de selection du numéro de document.
''' Il permet à l'utilisateur de
''' 
''' <list type="bullet">
'''<item> définir un numéro de document</item>
'''<item> récupérer le prochain numéro (si déjà été défini, il est incrémenté)</item>
'''</list>
''' </summary>
''' <remarks></remarks>
Public Class FRM_SelectFormat
    ''' <summary>
    ''' Permet de savoir si la récupére du nombre a déjà était incrémentée
    ''' </summary>
    ''' <remarks></remarks>
    Private alreadyIncremented As Boolean = False

#Region "Variables & Propriétés & Enum..."
    ''' <summary>
    ''' Only Order is handled by InitCombo; Document leaves the combo unbound.
    ''' </summary>
    Public Enum TypeDeDoc
        Order = 0
        Document = 1
    End Enum

    ''' <summary>
    ''' InitCombo maps each member to a fixed format key, except ExcClient, whose key comes from the
    ''' parent form.
    ''' </summary>
    Public Enum SousTypeDeDoc
        Requisision
        Quotation
        PO
        RFQ
        Discrepancy
        Expedition
        Reception
        RepairQuotation
        RepairRequisition
        FactureFournisseur
        FactureClient
        CNClient
        CNFour
        RRQ
        RO
        ExcClient
        ExcFour
        WO
    End Enum

    ''' <summary>
    ''' These three fields are set only by the constructor; Open compares the first two to find a
    ''' duplicate window, and InitCombo reads all three.
    ''' </summary>
    Private TypeDoc As TypeDeDoc
    Private SousTypeDoc As SousTypeDeDoc
    Private IDSite As Integer

    ''' <summary>
    ''' Declared WithEvents so that the parent's Closing also closes this form; Open compares it by
    ''' reference to decide between reusing and replacing a window.
    ''' </summary>
    Private WithEvents FenParent As Form
#End Region

#Region "Constructeur"
    ''' <summary>
    ''' Constructeur de la fenetre de sélection du format de document
    ''' </summary>
    ''' <param name="TypeDoc">le type de document</param>
    ''' <param name="SousTypeDoc">le sous type de document</param>
    ''' <param name="IDSITE">Identifiant du site. La valeur par défaut est 0 et est utilisée dans le cas où il s'agit de dossiers de recrutement</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal TypeDoc As TypeDeDoc, ByVal SousTypeDoc As SousTypeDeDoc, Optional ByVal IDSITE As Integer = 0)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Me.TypeDoc = TypeDoc
        Me.SousTypeDoc = SousTypeDoc
        ' IDSite stays 0 when the caller omits it and is passed unchanged to every format query.
        Me.IDSite = IDSITE

    End Sub

#End Region

#Region "Méthodes personnalisées"

#Region "gestion des fenetres MDI"
    Private Sub FRM_LISTE_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    ''' <summary>
    ''' Affichage de la Fenetre
    ''' </summary>
    ''' <returns>Retourn un Booléen </returns>
    ''' <remarks></remarks>
    Overloads Function Open() As Boolean
        ' MdiParent must already be set, because the loop reads its MdiChildren.
        Dim frm As Form
        For Each frm In Me.MdiParent.MdiChildren
            If TypeOf frm Is FRM_SelectFormat And Not frm Is Me Then
                Dim f As FRM_SelectFormat = CType(frm, FRM_SelectFormat)
                ' A window counts as a duplicate only when both the type and the sub-type match.
                If f.TypeDoc = TypeDoc AndAlso f.SousTypeDoc = SousTypeDoc Then
                    'je ferme la fenetre si elle à le même parent que la fenetre à affiché ou si la fenetre n'a pas de parent et que je cherche à la fermer
                    If f.FenParent Is FenParent Then
                        frm = Nothing
                        ' When a matching window has the same parent, this new instance is
                        ' disposed without ever being shown and the existing one is brought
                        ' forward; the caller gets False and must not use this instance.
                        Me.Dispose()
                        f.Activate()
                        Return False
                    Else
                        ' When a matching window has a different parent, it is closed and the loop
                        ' goes on, so every such duplicate is closed before this one is shown.
                        f.Close()
                    End If
                End If
            End If
        Next
        frm = Nothing

        ' Reached only when no duplicate with the same parent exists; the result is True.
        Me.Show()
        Return True

    End Function
#End Region

#Region "Evènements personnalisés"
    ''' <summary>
    ''' The grid is formatted before the combo is filled, because binding the combo can raise
    ''' SelectedIndexChanged, which in turn binds data to the grid.
    ''' </summary>
    Private Sub FRM_SelectFormat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '------------------------------------------------------------------------
        'Début de l'attente
        '------------------------------------------------------------------------
        DebutAttente()

        InitStyle(Me)
        MiseEnFormeSpread()
        InitCombo()
        '------------------------------------------------------------------------
        'Fin de l'attente
        '------------------------------------------------------------------------
        FinAttente(False)
    End Sub

    Private Sub FRM_SelectFormat_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Brings this form to the front while it is closing.
        Me.Activate()
    End Sub

    Private Sub FPS_UNUSED_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_UNUSED.CellClick
        ' Header clicks and clicks on an empty grid are ignored; a click on a data cell switches
        ' the choice to an unused number.
        If Not e.RowHeader And Not e.ColumnHeader And Not FPS_UNUSED_Sheet1.RowCount = 0 Then
            RDB_UNUSED.Checked = True
        End If
    End Sub

    Private Sub TBX_NEXT_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_NEXT.Enter
        ' Giving focus to the next-number box switches the choice to the next number.
        RDB_NEXT.Checked = True
    End Sub

    ''' <summary>
    ''' The hidden ID column must stay at index 0 and the label at index 1, because getNumber and
    ''' ctx_Delete read the cells by these indexes.
    ''' </summary>
    Private Sub MiseEnFormeSpread()
        '----------------------------------------------------
        'Déclaration des colonnes du SpreadSheet
        '----------------------------------------------------
        Dim Collaborateurs(1) As SpreadColumn

        Collaborateurs(0).HeaderText = "IDNUMDOC"
        Collaborateurs(0).Visible = False
        Collaborateurs(0).Width = 75
        Collaborateurs(0).Champs = "IDNUMDOC"
        Collaborateurs(0).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        Collaborateurs(1).HeaderText = ressource.GetString("Header_Number")
        Collaborateurs(1).Visible = True
        Collaborateurs(1).Width = 200
        Collaborateurs(1).Champs = "LIBELLE"
        Collaborateurs(1).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        '----------------------------------------------------
        'Initialisation du Spreadsheet
        '----------------------------------------------------
        InitSpread(Me.FPS_UNUSED, Collaborateurs, 0, OperationMode.SingleSelect, 18, True)

    End Sub

    ''' <summary>
    ''' The two fetches sit in separate Try blocks, so a failure to get the next number still lets
    ''' the unused list load, and the reverse.
    ''' </summary>
    Private Sub AfficheInfos()


        Try
            ' SelectedValue is the IDFORMAT column, because ValueMember is set in InitCombo.
            Me.TBX_NEXT.Text = webDocType.getNextDocNumber(Me.CBX_FORMAT.SelectedValue, True)

        Catch ex As Exception
            Dim FRM_ERREUR As New FRM_Erreur(ressource.GetString("Error_GettingFormatInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Format"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_ERREUR.ShowDialog()
            FRM_ERREUR.Dispose()
        End Try
        Try
            Me.FPS_UNUSED_Sheet1.DataSource = webDocType.getUnusedDocNumber(Me.CBX_FORMAT.SelectedValue)
        Catch ex As Exception
            Dim FRM_ERREUR As New FRM_Erreur(ressource.GetString("Error_GettingFormatInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Format"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_ERREUR.ShowDialog()
            FRM_ERREUR.Dispose()
        End Try
        ' This runs even after a failed fetch, so the unused option is enabled only if the grid
        ' still holds rows; for example, with zero rows the user can only take the next number.
        Me.RDB_UNUSED.Enabled = (FPS_UNUSED_Sheet1.RowCount <> 0)
    End Sub


    Private Sub InitCombo()
        Try

            ' DisplayMember and ValueMember are set before any DataSource, so the first binding
            ' already shows LIBELLE and yields IDFORMAT.
            Me.CBX_FORMAT.DisplayMember = "LIBELLE"
            Me.CBX_FORMAT.ValueMember = "IDFORMAT"
            Select Case Me.TypeDoc
                'il s'agit de documents liés à la commande
                Case TypeDeDoc.Order
                    Select Case Me.SousTypeDoc
                        Case SousTypeDeDoc.Quotation
                            ' Each case queries with the "ORD" group and a fixed key, and binds
                            ' only the first table of the returned DataSet.
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_Quotation", IDSite).Tables(0)
                        Case SousTypeDeDoc.Requisision
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_Requisition", IDSite).Tables(0)
                        Case SousTypeDeDoc.RFQ
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_RFQ", IDSite).Tables(0)
                        Case SousTypeDeDoc.PO
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_PO", IDSite).Tables(0)
                        Case SousTypeDeDoc.Discrepancy
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_Discrepancy", IDSite).Tables(0)
                        Case SousTypeDeDoc.Expedition
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_Delivery", IDSite).Tables(0)
                        Case SousTypeDeDoc.RepairQuotation
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_RepairQuotation", IDSite).Tables(0)
                        Case SousTypeDeDoc.RepairRequisition
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_RepairRequisition", IDSite).Tables(0)
                        Case SousTypeDeDoc.Reception
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_Receipt", IDSite).Tables(0)
                        Case SousTypeDeDoc.FactureFournisseur
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_VendorInvoice", IDSite).Tables(0)
                        Case SousTypeDeDoc.FactureClient
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_CustomerInvoice", IDSite).Tables(0)
                        Case SousTypeDeDoc.CNClient
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_CustomerCreditNote", IDSite).Tables(0)
                        Case SousTypeDeDoc.CNFour
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_VendorCreditNote", IDSite).Tables(0)
                        Case SousTypeDeDoc.RRQ
                            ' RRQ uses the same format key as RepairRequisition, so both list the
                            ' same formats.
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_RepairRequisition", IDSite).Tables(0)
                        Case SousTypeDeDoc.RO
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_RepairRO", IDSite).Tables(0)
                        Case SousTypeDeDoc.ExcClient
                            ' FenParent must be a FRM_ExcClient. Another form type makes CType
                            ' throw, and Nothing makes the Strat access throw; both end in the
                            ' error dialog below with the combo left empty.
                            Dim formParent As FRM_ExcClient = CType(FenParent, FRM_ExcClient)
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", formParent.Strat.getSousTypeDoc, IDSite).Tables(0)
                        Case SousTypeDeDoc.ExcFour
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_ExchangeOrder", IDSite).Tables(0)
                        Case SousTypeDeDoc.WO
                            Me.CBX_FORMAT.DataSource = webDocType.getFormatSubTypeDoc("ORD", "BD_WorkOrder", IDSite).Tables(0)
                        Case Else
                            ' Every current enum member has its own case, so this is reached only
                            ' by an integer value outside the listed members.
                            Throw New Exception("FRM_SelectFormat.InitCombo : type '" & SousTypeDoc.ToString & "' non géré.")
                    End Select

                ' No binding happens for Document, so SelectedIndexChanged never fires and both
                ' the next-number box and the grid stay empty.
                Case TypeDeDoc.Document
            End Select


        Catch ex As Exception
            ' The error is shown modally and the form stays open with whatever the combo already
            ' holds.
            Dim FRM_ERREUR As New FRM_Erreur(ressource.GetString("Error_GettingFormatsList"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_FormatsList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_ERREUR.ShowDialog()
            FRM_ERREUR.Dispose()
        End Try

    End Sub

#End Region

#Region "Evènements sur les controles"

    Private Sub CBX_FORMAT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_FORMAT.SelectedIndexChanged
        ' Every selection change queries the service again, including the change raised by the
        ' first binding.
        AfficheInfos()
    End Sub

    Private Sub FenParent_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FenParent.Closing
        ' Closing the parent window also closes this selector.
        Me.Close()
    End Sub

    Private Sub BTN_SELECT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_SELECT.Click
        ' The caller tells a confirmed choice by DialogResult.Yes; closing the form any other way
        ' leaves a different result.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub
#End Region

#End Region

#Region "Méthodes Publiques"
    ''' <summary>
    '''  Permet de définir la fenetre parent
    ''' </summary>
    ''' <value>Permet de récupérer le formulaire parent du formulaire.</value>
    ''' <remarks></remarks>
    Public WriteOnly Property FenetreParent() As Form
        Set(ByVal value As System.Windows.Forms.Form)
            FenParent = value
        End Set
    End Property

    ''' <summary>
    '''   Retourne le Numéro de document selectioné ainsi que son format 
    ''' </summary>
    ''' <value>Retourne l'ensemble des valeurs sous forme de chaine de caractère</value>
    ''' <remarks></remarks>
    Public ReadOnly Property getNumber() As String()
        Get
            ' The array has three entries (indexes 0 to 2): the unused number's ID or Nothing, the
            ' number text, and the format ID. For example, choosing the next number "X" gives
            ' {Nothing, "X", formatID}.
            Dim retour(2) As String
            If Me.RDB_NEXT.Checked Then
                retour(0) = Nothing
                retour(1) = Me.TBX_NEXT.Text
                ' Reading this property sets the flag; this is the only difference from
                ' getNumberWithoutIncrement.
                Me.alreadyIncremented = True
            Else
                ' The values are read from the active row, using the hidden ID column 0 and the
                ' label column 1 defined in MiseEnFormeSpread.
                retour(0) = Me.FPS_UNUSED_Sheet1.Cells(Me.FPS_UNUSED_Sheet1.ActiveRowIndex, 0).Value
                retour(1) = Me.FPS_UNUSED_Sheet1.Cells(Me.FPS_UNUSED_Sheet1.ActiveRowIndex, 1).Value
            End If

            retour(2) = Me.CBX_FORMAT.SelectedValue
            Return retour
        End Get
    End Property

    ''' <summary>
    ''' This property returns the same three values as getNumber but leaves alreadyIncremented
    ''' unchanged.
    ''' </summary>
    Private ReadOnly Property getNumberWithoutIncrement() As String()
        Get
            Dim retour(2) As String
            If Me.RDB_NEXT.Checked Then
                retour(0) = Nothing
                retour(1) = Me.TBX_NEXT.Text
            Else
                retour(0) = Me.FPS_UNUSED_Sheet1.Cells(Me.FPS_UNUSED_Sheet1.ActiveRowIndex, 0).Value
                retour(1) = Me.FPS_UNUSED_Sheet1.Cells(Me.FPS_UNUSED_Sheet1.ActiveRowIndex, 1).Value
            End If

            retour(2) = Me.CBX_FORMAT.SelectedValue
            Return retour
        End Get
    End Property


#End Region

    Private Sub ctx_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_Delete.Click
        ' The ID of the number to delete comes from the hidden column of the active row.
        Dim id As Integer = Me.FPS_UNUSED_Sheet1.Cells(Me.FPS_UNUSED_Sheet1.ActiveRowIndex, 0).Value
        webDocType.deleteNumdoc(id)

        ' The refresh reloads both the next number and the unused list, so the deleted entry
        ' leaves the grid and the unused option is re-evaluated.
        AfficheInfos()
    End Sub
End Class
