''' <summary>
''' Lets the user pick a tray for a requisition from a combo box. The two-argument constructor
''' stores the requisition id and a preferred folder name. On load, the form fetches that
''' requisition's tray list from the web service, binds it to the combo, and preselects the item
''' whose label matches the folder. IdBanette and Folder then expose the selection.
''' </summary>
Public Class FRM_FOLDER

    Private m_Folder As String
    Private m_idCmdClient As Integer
    ReadOnly Property IdBanette() As Integer
        Get
            Return CBX_FOLDER.SelectedValue
        End Get
    End Property
    ReadOnly Property Folder() As String
        Get
            Dim cItem As ComboItem
            cItem = CBX_FOLDER.SelectedItem
            Return cItem.Libelle
        End Get
    End Property
    'Constructeur par défaut obligatoire pour l'affichage
    'depuis le concepteur
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chains to New() so the designer components exist before the fields are set.
    ''' </summary>
    Public Sub New(ByVal idcmd As Integer, ByVal folder As String)
        ' Cet appel est requis par le concepteur.
        Me.New()
        m_Folder = folder
        m_idCmdClient = idcmd
    End Sub

    Private Sub FRM_FOLDER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As DataSet
        Dim cItem As ComboItem
        Try
            ds = webRequisition.GetListeTrayForRequisition(m_idCmdClient)
            cbx_folder.DataSource = FillStructureCombo("IDBANETTE", "LIBELLE", ds.Tables(0).Copy)
            cbx_folder.DisplayMember = "Libelle"
            cbx_folder.ValueMember = "ID"
            cbx_folder.SelectedIndex = 0
        Catch ex As Web.Services.Protocols.SoapException
            Dim frmErreur As New FRM_Erreur(ressource.GetString("Error_GettingTrayList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_TraysList"), FRM_Erreur.MessageErreurIcone.Error)
            frmErreur.ShowDialog()
            frmErreur.Dispose()
            Exit Sub
        End Try
        ' Selects each item in turn and stops on the label match; with no match, the last item
        ' stays selected.
        For Each cItem In cbx_folder.Items
            cbx_folder.SelectedItem = cItem
            If cItem.Libelle = Me.m_Folder Then Exit For
        Next
    End Sub
End Class
