' Loads and saves a repair request document through the injected RSRepairReq service, passing 72
' to both calls. The caller sets ID, and the bound LoadCommand then fetches the document.
' Assigning Doc hands its Ligne dataset to the grid binder and exposes it as DTS. initGrid must
' run before Doc is assigned, because the Doc setter uses the grid binder it creates. SaveCommand
' writes the current Doc back.
Imports SPM_WPF.CGridImageTranslator
Imports LorneNo
Imports TalvoVia
Imports PeldeRex
Public Class usr_rep_lgncmdclientViewModel
    Inherits ViewModelBase
    Private m_rs As RSRepairReq
    Private m_rsp As RSPersonnalData
    Private m_doc As CRepairReq
    Private m_gb As CGridBinderWPF
    Private m_tt As ITextTranslator
    Private m_dts As DTS_rep_lgncmdclient
    Private m_id As Integer

    Public Sub New(ByVal rsRep As RSRepairReq, ByVal rsp As RSPersonnalData, ByVal tt As ITextTranslator)
        m_rs = rsRep
        m_tt = tt
        m_rsp = rsp

    End Sub


    Public Overrides Sub initGrid(ByVal grid As Microsoft.Windows.Controls.DataGrid)

        ' The binder receives the fixed value 2010, the grid, the translator, the shared image
        ' translator, the current user's ID and the personal-data service.
        m_gb = New CGridBinderWPF(2010, grid, m_tt, CGridImageTranslator.getInstance(), User.IDUser, m_rsp)
    End Sub
    Public Overrides ReadOnly Property DisplayName As String
        Get
            Return ""
        End Get
    End Property

    Public Property Doc As CRepairReq
        Get
            Return m_doc
        End Get
        Set(ByVal value As CRepairReq)
            m_doc = value
            ' m_doc must not be Nothing, since its Ligne is read for both the grid and DTS.
            m_gb.setDataSource(m_doc.Ligne)
            DTS = m_doc.Ligne
            OnPropertyChanged("Doc")
        End Set
    End Property
    Public Property DTS As DTS_rep_lgncmdclient
        Get
            Return m_dts
        End Get
        Set(ByVal value As DTS_rep_lgncmdclient)
            m_dts = value
            OnPropertyChanged("DTS")
        End Set
    End Property
    Public Property ID() As Integer
        Get
            Return m_id
        End Get
        Set(ByVal value As Integer)
            m_id = value
        End Set
    End Property

    Private m_loadCommand As System.Windows.Input.ICommand
    ''' <summary>
    ''' The setter lets a caller replace the lazily created command.
    ''' </summary>
    Public Property LoadCommand() As System.Windows.Input.ICommand
        Get
            If m_loadCommand Is Nothing Then
                m_loadCommand = New RelayCommand(AddressOf load)
            End If
            Return m_loadCommand
        End Get
        Set(ByVal value As System.Windows.Input.ICommand)
            m_loadCommand = value
        End Set
    End Property
    Private Sub load()
        ' ID must be set before this runs, otherwise the default 0 is requested.
        Doc = m_rs.loadDocument(ID, 72)
    End Sub



    Private m_saveCommand As System.Windows.Input.ICommand
    Public Property SaveCommand() As System.Windows.Input.ICommand
        Get
            If m_saveCommand Is Nothing Then
                m_saveCommand = New RelayCommand(AddressOf save)
            End If
            Return m_saveCommand
        End Get
        Set(ByVal value As System.Windows.Input.ICommand)
            m_saveCommand = value
        End Set
    End Property
    Private Sub save()
        m_rs.save(Doc, 72)
    End Sub

End Class
