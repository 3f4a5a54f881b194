' Manages an editable document and its lines for a WPF grid: the constructors either keep a new
' empty document or load one by id through the RS_TestFacture object. initGrid then builds an undo
' manager and a row manager over Doc.Ligne, and every line command goes through them. initGrid
' must therefore run before Up, Down, NewLine, Undo, Redo or View are used. saveDocument saves a
' copy and writes the returned ids back into the live document, and refreshDocument reloads it and
' rebuilds the managers.
Imports System.Windows.Controls
Imports System.Windows.Input
Imports TalvoVia
Imports System.ComponentModel


Imports DalviVo

Imports PeldeRex
Imports LorneNo

Imports MelriVio
Public Class TestFactureViewModel
    Inherits ViewModelBase

    Private m_conf As CWPFGridConfig
    Private m_gb As CGridBinderWPF
    ''' <summary>
    ''' The two-argument constructor uses this as it is, and the id constructor replaces it with the
    ''' loaded document.
    ''' </summary>
    Private m_doc As New CTestFacture
    Private m_rs As RS_TestFacture

    Private m_bindingSource As CMLRowManager
    Private m_undoManager As CUndoManager
    Private m_grid As Microsoft.Windows.Controls.DataGrid

    Private m_total As Decimal

    Sub New(ByVal rs As RS_TestFacture, ByVal conf As CWPFGridConfig)
        m_conf = conf
        m_rs = rs
    End Sub

    Sub New(ByVal id As Integer, ByVal rs As RS_TestFacture, ByVal conf As CWPFGridConfig)
        m_conf = conf
        m_rs = rs
        m_doc = m_rs.loadDocument(id, m_conf.IDUser)
    End Sub

    Public ReadOnly Property Doc() As CTestFacture
        Get
            Return m_doc
        End Get
    End Property

    Public Overrides Sub initGrid(ByVal grid As Microsoft.Windows.Controls.DataGrid)
        m_grid = grid
        ' 2164 is the same value that is passed later to CIDAffecter.ReAffect when ids are written
        ' back after a save.
        m_gb = New CGridBinderWPF(2164, grid, m_conf.TextTranslator, CGridImageTranslator.getInstance, _
                                  m_conf.IDUser, m_conf.Loader)

        ' The undo manager is created first because the row manager takes it as an argument;
        ' refreshDocument repeats this order.
        m_undoManager = New CUndoManager(Doc.Ligne)

        Dim c As New CMLConfig
        c.RangColumnName = "RANG"

        m_bindingSource = New CMLRowManager(Me.Doc.Ligne, grid, c, m_undoManager)
    End Sub

    Public Sub updateDescriptor()
        If m_gb IsNot Nothing Then
            m_gb.updateDescriptor()
        End If
    End Sub

    Public Sub saveDocument()
        ' Clone is followed by an explicit Copy of both datasets, so the object passed to save has
        ' its own Dataset and Ligne, separate from the instances bound to the grid.
        Dim cpy = CType(Me.Doc.Clone, CTestFacture)
        cpy.Dataset = CType(Me.Doc.Dataset.Copy, dts_testFacture)
        cpy.Ligne = CType(Me.Doc.Ligne.Copy, dts_testLgnFacture)

        ' The returned CSaveReturn carries the new document id in idCmd(0) and the line ids in
        ' idLgns. Both are applied below to the live Doc, not to the saved copy.
        Dim rtn As CSaveReturn = Me.m_rs.save(cpy, m_conf.IDUser)

        '' on reinjecte les id dans le doc courant
        Doc.IDDocument = CInt(rtn.idCmd(0))

        ' Line ids are matched back onto the grid's own table rows, using the same 2164 value
        ' given to the grid binder.
        CIDAffecter.ReAffect(Doc.Ligne.TBL_Test_LgnFacture, rtn.idLgns, 2164)

        '' on dit au document qu'il est sauvé
        Doc.acceptChanges()

    End Sub

    Public Sub refreshDocument()
        ' This replaces the document object. When the grid was initialised, the undo and row
        ' managers are rebuilt on the new Ligne.
        m_doc = m_rs.loadDocument(Doc.IDDocument, m_conf.IDUser)
        ' When initGrid was never called, only the document is swapped.
        If m_grid IsNot Nothing Then
            m_undoManager = New CUndoManager(Doc.Ligne)
            Dim c As New CMLConfig
            c.RangColumnName = "RANG"
            m_bindingSource = New CMLRowManager(Me.Doc.Ligne, m_grid, c, m_undoManager)
        End If


    End Sub


    Public ReadOnly Property Total() As Decimal
        Get
            Return m_total
        End Get
    End Property

#Region " Commands "
    Private m_UpCommand As ICommand = Nothing
    Public ReadOnly Property UpCommand() As ICommand
        Get
            If m_UpCommand Is Nothing Then
                ' Each command is created on first read and then cached, so bindings always get
                ' the same instance; every command property below follows this pattern.
                m_UpCommand = New RelayCommand(AddressOf Up)
            End If
            Return m_UpCommand
        End Get
    End Property
    Private Sub Up()
        m_bindingSource.Up()
    End Sub

    Private m_DownCommand As ICommand = Nothing
    Public ReadOnly Property DownCommand() As ICommand
        Get
            If m_DownCommand Is Nothing Then
                m_DownCommand = New RelayCommand(AddressOf Down)
            End If
            Return m_DownCommand
        End Get
    End Property
    Private Sub Down()
        m_bindingSource.Down()
    End Sub

    Private m_NewCommand As ICommand = Nothing
    Public ReadOnly Property NewCommand() As ICommand
        Get
            If m_NewCommand Is Nothing Then
                m_NewCommand = New RelayCommand(AddressOf NewLine)
            End If
            Return m_NewCommand
        End Get
    End Property
    Private Sub NewLine()
        ' The new row is built in a separate, newly created line dataset and added to that
        ' dataset's table before LIBELLE is set; it is then handed to the row manager with
        ' Integer.MaxValue as the second argument.
        Dim NewLine As New dts_testLgnFacture
        Dim newDr As dts_testLgnFacture.TBL_Test_LgnFactureRow
        newDr = NewLine.TBL_Test_LgnFacture.NewTBL_Test_LgnFactureRow
        NewLine.TBL_Test_LgnFacture.Rows.Add(newDr)

        newDr.LIBELLE = "Toto"
        m_bindingSource.addRow(newDr, Integer.MaxValue)
    End Sub

    Public ReadOnly Property View() As ICollectionView
        Get
            Return m_bindingSource.View
        End Get
    End Property

    Private m_undoCommand As ICommand = Nothing
    Public ReadOnly Property UndoCommand() As ICommand
        Get
            If m_undoCommand Is Nothing Then
                m_undoCommand = New RelayCommand(AddressOf Undo)
            End If
            Return m_undoCommand
        End Get
    End Property
    Private Sub Undo()
        ' UnDo's result is cast to a line dataset. When it is Nothing the grid stays as it is;
        ' otherwise that dataset is given to the row manager's generate.
        Dim cp = CType(m_undoManager.UnDo, dts_testLgnFacture)
        If cp IsNot Nothing Then
            m_bindingSource.generate(cp)
        End If
    End Sub

    Private m_redoCommand As ICommand = Nothing
    Public ReadOnly Property RedoCommand() As ICommand
        Get
            If m_redoCommand Is Nothing Then
                m_redoCommand = New RelayCommand(AddressOf Redo)
            End If
            Return m_redoCommand
        End Get
    End Property
    Private Sub Redo()
        ' Same flow as Undo, using the redo side of the undo manager.
        Dim cp = CType(m_undoManager.ReDo, dts_testLgnFacture)
        If cp IsNot Nothing Then
            m_bindingSource.generate(cp)
        End If
    End Sub
#End Region

End Class
