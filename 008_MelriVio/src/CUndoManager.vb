Imports System.ComponentModel
Imports System.Data

''' <summary>Un gestionnaire d'annulation, sauvegarde des actions dans une pile a deux niveaux (undoStack et redoStack).
''' La taille de la pile est configurable (dans le code)</summary>
Public Class CUndoManager
    Implements INotifyPropertyChanged

    ''' <summary> Le dataset en cours de modif</summary>
    Private m_dts As DataSet

    ''' <summary>La pile undo (pile principale)</summary>
    Private m_undoStack As CStack(Of CUndoAction)

    ''' <summary>La pile redo (vidée quand on empile quelquechose d'undo)</summary>
    Private m_redoStack As CStack(Of CUndoAction)

    ''' <summary> Creation d'un gestionnaire d'undo redo</summary>
    ''' <param name="dts">Le dataset a surveiller</param>
    Public Sub New(ByRef dts As DataSet)
        m_undoStack = New CStack(Of CUndoAction)(10)
        m_redoStack = New CStack(Of CUndoAction)(10)
        m_dts = dts
        ' Baseline state before the oldest recorded step; undoing the last remaining step
        ' restores it.
        m_dtsCopy = dts.Copy()
        AddHandler m_dts.Tables(0).RowChanged, AddressOf changed
        ' With ten steps kept, undo never goes back more than ten steps.
        AddHandler m_undoStack.DeleteFirst, AddressOf deleteFirst
    End Sub

    Private Sub deleteFirst(ByVal a As CUndoAction)
        ' The dropped step's snapshot is the state before the step that is now oldest, so it
        ' becomes the new baseline.
        m_dtsCopy = a.Data.Copy
    End Sub

    ''' <summary> (Re)ajoute un handler sur l'event rowChanged du dataset en cours + warn l'UI sur la presence des action d'undo redo</summary>
    Private Sub ch()
        ' Undo and Redo put a new copy in m_dts, so the handler goes on its first table;
        ' removing first keeps one handler when the table is the same.
        RemoveHandler m_dts.Tables(0).RowChanged, AddressOf changed
        AddHandler m_dts.Tables(0).RowChanged, AddressOf changed
        ' Both names may change after any push, undo, redo or endAction.
        pr("UndoName")
        pr("RedoName")
    End Sub

    ''' <summary> cet event est utilisé pour warn l'UI sur la présence des action d'undo redo</summary>
    ''' <remarks>Pour warner l'UI on fournit le nom de la propriété a rafraichir via PropertyChanged</remarks>
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary> Warn l'UI sur la presence des action d'undo redo</summary>
    Private Sub pr(ByVal name As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    ''' <summary> (Appelé par changed) Preparation de l'objet a mettre dans la pile undo. stocke l'historique du dataset</summary>
    ''' <param name="name">Nom de l'action (ici le type de modification de la ligne)</param>
    Private Sub push(ByVal name As Object)
        ' Row changes made during Undo, Redo or between startAction and endAction are not
        ' recorded.
        If m_bloc Then
            'Do nothing
        Else
            ' A new step makes the undone steps unreachable.
            m_redoStack.Clear()
            ' Raised after the row change, so each entry holds the state after its step.
            m_undoStack.Push(New CUndoAction(CStr(name), m_dts.Copy))
            ch()
        End If
    End Sub

    ''' <summary> Bloque l'enregistrement des modifications (pendant undo/redo ou une action en cours)</summary>
    Private m_bloc As Boolean = False

    ''' <summary> Copie du dataset avant la plus ancienne action de la pile undo</summary>
    Private m_dtsCopy As DataSet

    ''' <summary> (lancé suite a la modif d'une ligne) Empile l'etat du dataset dans la pile undo</summary>
    Private Sub changed(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        push(e.Action.ToString)
    End Sub

    ''' <summary> Demande au gestionnaire si undo est possible ainsi que son nom </summary>
    ''' <remarks> Te permet d'afficher "annuler la modif X". </remarks>
    Public ReadOnly Property UndoName() As String
        Get
            If m_undoStack.Count = 0 Then Return ""
            Return m_undoStack.Peek.Name
        End Get
    End Property

    ''' <summary> Demande au gestionnaire si redo est possible ainsi que son nom</summary>
    ''' <remarks> Te permet d'afficher "restaurer la modif X"</remarks>
    Public ReadOnly Property RedoName() As String
        Get
            If m_redoStack.Count = 0 Then Return ""
            Return m_redoStack.Peek.Name
        End Get
    End Property

    ''' <summary> Annule la derniere modification dans dts</summary>
    Public Function UnDo() As DataSet
        If m_undoStack.Count() = 0 Then Return Nothing

        m_bloc = True

        ' The top entry holds the state after the undone step, so the state to restore is the
        ' entry below it, or the baseline when none is left.
        m_redoStack.Push(m_undoStack.Pop)

        If m_undoStack.Count = 0 Then
            ' Copies keep edits to the returned dataset out of the saved snapshots.
            m_dts = m_dtsCopy.Copy
        Else
            m_dts = m_undoStack.Peek.Data.Copy
        End If

        m_bloc = False

        ' Hooks RowChanged on the new dataset and refreshes the UI names.
        ch()

        ' Callers must switch to the returned dataset; later snapshots are taken from it.
        Return m_dts
    End Function

    ''' <summary> Re-Applique la derniere modification dans dts</summary>
    Public Function ReDo() As DataSet
        If m_redoStack.Count < 1 Then Return Nothing

        m_bloc = True

        m_undoStack.Push(m_redoStack.Pop)

        ' Redo restores the state after the step, which is that entry's own snapshot.
        m_dts = m_undoStack.Peek.Data.Copy

        m_bloc = False

        ch()

        Return m_dts
    End Function

    ''' <summary>L'action en cours d'enregistrement (entre startAction et endAction)</summary>
    Private m_currentBlock As CUndoAction

    ''' <summary>debut de l'action a enregistrer, bloc le system durant le debut - fin</summary>
    ''' <param name="name">nom du changement (sera propose en undo/redo</param>
    Public Sub startAction(ByVal name As String)
        ' Actions do not nest; a second startAction before endAction throws.
        If m_currentBlock IsNot Nothing Then
            Throw New Exception("CUndoManager.startAction : une action est deja en cours")
        End If
        ' Blocks per-row recording so the whole action becomes one undo step.
        m_bloc = True
        m_currentBlock = New CUndoAction(name, m_dts)
    End Sub

    ''' <summary>Fin de l'action a enregistrer, debloque le system et enregistre l'action dans la pile undo</summary>
    Public Sub endAction()
        If m_currentBlock Is Nothing Then
            Throw New Exception("CUndoManager.endAction : aucune action en cours")
        End If
        ' State after the action; the Data setter copies it again.
        m_currentBlock.Data = m_dts.Copy()
        m_redoStack.Clear()
        m_undoStack.Push(m_currentBlock)
        m_bloc = False
        ' Allows the next startAction.
        m_currentBlock = Nothing
        ch()
    End Sub
End Class
