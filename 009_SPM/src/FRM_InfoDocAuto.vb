''' <summary>
''' Shows a list of automatic documents in a spread grid and lets the user open one from a button on
''' its row. The constructor only stores the array it receives. On Load, MisEnFormeSpread builds the
''' two column definitions, passes them to Module1.InitSpread and binds the stored array as the
''' sheet's data source. Clicking a row's button reads the document number from the active row and
''' passes it to the MDI parent's OpenFRM_OpenDoc.
''' </summary>
Public Class FRM_InfoDocAuto

    '---------------------------------------------------------------------------
    ' PROCEDURE : FRM_InfoDocAuto
    ' DESCRIPTION : Constructeur du formulaire FRM_InfoDocAuto
    ' PARAMETRES :
    '   ListDocAuto (Object()) : liste des documents automatiques à afficher
    '---------------------------------------------------------------------------
    Public Sub New(ByVal ListDocAuto() As Object)
        MyBase.New()

        Me.InitializeComponent()
        ' Kept until Load, where MisEnFormeSpread binds it to the sheet; while it is Nothing the
        ' grid gets no data source.
        Me.ListDocAuto = ListDocAuto
    End Sub

    Private searchForDoc As Boolean = False
    Private ListDocAuto
    ''' <summary>
    ''' Upper bound 1 gives two slots, one for each column constant below, and MisEnFormeSpread
    ''' fills both before InitSpread reads the array.
    ''' </summary>
    Private colsDocAuto(1) As SpreadColumn
    Const FPS_COL_DOC_NUMDOC As Integer = 0
    Const FPS_COL_DOC_OPEN_DOC As Integer = 1

    '---------------------------------------------------------------------------
    ' PROCEDURE : MisEnFormeSpread
    ' DESCRIPTION : Mise en forme du fpspraed de recherche des documents
    '---------------------------------------------------------------------------
    Private Sub MisEnFormeSpread()

        ' Numéro du document
        colsDocAuto(FPS_COL_DOC_NUMDOC).HeaderText = ressource.GetString("Header_Numdoc")
        colsDocAuto(FPS_COL_DOC_NUMDOC).Visible = True
        colsDocAuto(FPS_COL_DOC_NUMDOC).Width = FPS_COLWIDTH_NAME
        colsDocAuto(FPS_COL_DOC_NUMDOC).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        colsDocAuto(FPS_COL_DOC_NUMDOC).Locked = True

        ' Bouton pour ouvrir le document
        Dim cellBoutonDoc As New FarPoint.Win.Spread.CellType.ButtonCellType
        cellBoutonDoc.Text = "..."

        colsDocAuto(FPS_COL_DOC_OPEN_DOC).HeaderText = ""
        colsDocAuto(FPS_COL_DOC_OPEN_DOC).Width = FPS_COLWIDTH_BUTTON
        colsDocAuto(FPS_COL_DOC_OPEN_DOC).Visible = True
        colsDocAuto(FPS_COL_DOC_OPEN_DOC).CellType = cellBoutonDoc
        colsDocAuto(FPS_COL_DOC_OPEN_DOC).Locked = False

        ' Both column definitions must be complete at this point, since InitSpread receives the
        ' whole array together with the index of the number column.
        Module1.InitSpread(Me.FPS_DOC_AUTO, colsDocAuto, FPS_COL_DOC_NUMDOC, _
                                FarPoint.Win.Spread.OperationMode.RowMode, 18, True)

        If ListDocAuto IsNot Nothing Then
            FPS_DOC_AUTO_Sheet1.DataSource = ListDocAuto
        End If
    End Sub

    '---------------------------------------------------------------------------
    ' PROCEDURE : FRM_InfoDocAuto_Load
    ' DESCRIPTION : Lors de l'Affichage du formulaire
    ' PARAMETRES :
    '   sender (object) : Objet ayant déclenché l'évènement
    '   e (System.EventArgs) : agruments de l'évènement
    '---------------------------------------------------------------------------
    Private Sub FRM_InfoDocAuto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MisEnFormeSpread()
    End Sub

    Private Sub FPS_DOC_AUTO_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_DOC_AUTO.ButtonClicked
        If TypeOf e.EditingControl Is FarPoint.Win.FpButton Then
            ' Only the button in the open column acts; other editing controls and other columns
            ' are ignored.
            If e.Column = FPS_COL_DOC_OPEN_DOC Then
                Dim lig As Integer = e.Row
                ' The number is read from the locked number column of the sheet's active row and
                ' converted with CStr.
                Dim docnum As String = CStr(FPS_DOC_AUTO_Sheet1.Cells(FPS_DOC_AUTO_Sheet1.ActiveRowIndex, FPS_COL_DOC_NUMDOC).Value)
                ' The document number is the only value taken from the grid; the type argument is
                ' -1 cast to TypeDocument and the second argument is Nothing.
                Module1.m_MDI.OpenFRM_OpenDoc(CType(-1, TalvoVia.TypeDocument), Nothing, docnum)
            End If
        End If
    End Sub
End Class
