Imports TalvoVia

Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


#Region "Attributs"
    '-- Infos sur la Facture

    'Pour connaitre le rang auquel rajouter une nouvelle ligne
    'lors de l'ajout d'un item

    'Le nombre de colonnes à fusionner pour les zone INITIAL et FINAL 

    'Infos taux de conversion à propos de la facture


#End Region

    ''' <summary>
    ''' Gives the window its credit-note flag (New() leaves it False). InitializeComponent
    ''' must run first, because it creates the controls the rest of the form relies on.
    ''' </summary>
    Public Sub New(ByVal isCN As Boolean)
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' This is assigned after InitializeComponent, so any code that runs during
        ' InitializeComponent still sees m_flagCN as False.
        m_flagCN = isCN
    End Sub

    'La méthode substituée Dispose du formulaire pour nettoyer la liste des composants.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on the explicit Dispose path. When disposing is
        ' False, they are skipped, because they may already have been finalized.
        If disposing Then
            ' components stays Nothing when the designer added nothing that needs a container, so
            ' it is checked before disposing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths and comes last, so the form's own resources are
        ' released after its components.
        MyBase.Dispose(disposing)
    End Sub

End Class
