' Holds the DataGridView, its BindingSource, one spread's column descriptor, the translators, the
' loader, the column manager, the style and the active strategy, and passes itself to each helper.
' The constructor fetches the descriptor, creates the column chooser and column manager, starts in
' standard mode, binds the grid to a new BindingSource, and picks a style. setDataSource first
' saves the current column layout into the descriptor, then lets the strategy bind the new
' DataSet. setModeListe switches between the list and standard strategies.
Imports System
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms


's'occupe de la construction grid et de la réponse aux clicks de liens en mode "message"
#If MYSPREAD <> 1 Then
Public Class CGridBinder2
    'caché au public
    Protected m_grid As DataGridView
    Protected m_gd As CGridDescriptor
    Protected m_bind As BindingSource
    Protected m_textTranslator As ITextTranslator
    Protected m_imageTranslator As IImageTranslator
    Protected m_loader As ICAllGridDescriptorLoaderSaver
    Protected m_columnManager As CColumnManager
    Protected m_idUser As Integer
    Protected m_icon As Icon
    Protected m_columnChooser As CColumnChooser
    Protected m_gridStyle As CGridStyle
    Protected m_datasource As CDataSourceBase

    Private m_strat As CGridBinder2Strategy

#Region "property"

    Public ReadOnly Property DataSource() As CDataSourceBase
        Get
            ' This comes from the active strategy, so it changes when setModeListe replaces the
            ' strategy.
            Return m_strat.DataSource
        End Get
    End Property
    Public ReadOnly Property Bind() As BindingSource
        Get
            Return m_bind
        End Get
    End Property
    Public ReadOnly Property Style() As CGridStyle
        Get
            Return m_gridStyle
        End Get
    End Property
    Public ReadOnly Property TextTranslator As ITextTranslator
        Get
            Return m_textTranslator
        End Get
    End Property
    Public ReadOnly Property ImageTranslator As IImageTranslator
        Get
            Return m_imageTranslator
        End Get
    End Property
    Public ReadOnly Property GD As CGridDescriptor
        Get
            Return m_gd
        End Get
    End Property
    Public ReadOnly Property Grid As DataGridView
        Get
            Return m_grid
        End Get
    End Property
    Public ReadOnly Property Loader As ICAllGridDescriptorLoaderSaver
        Get
            Return m_loader
        End Get
    End Property
    Public ReadOnly Property IDUser As Integer
        Get
            Return m_idUser
        End Get
    End Property
    Public ReadOnly Property ColumnManager As CColumnManager
        Get
            Return m_columnManager
        End Get
    End Property
    Public Property Icon As Icon
        Set(value As Icon)
            m_icon = value
        End Set
        Get
            Return m_icon
        End Get
    End Property

#End Region

    Public Sub New(idSpread As Integer, _
                grid As DataGridView, _
                textTranslator As ITextTranslator, _
                imageTranslator As IImageTranslator, _
                idUser As Integer, _
                Loader As ICAllGridDescriptorLoaderSaver)
        m_grid = grid
        m_textTranslator = textTranslator
        m_imageTranslator = imageTranslator
        m_loader = Loader
        m_idUser = idUser

        ' The descriptor is looked up by idSpread from the shared CAllGridDescriptor instance.
        m_gd = CAllGridDescriptor.getInstance.getGridDescriptor(idSpread)


        m_columnChooser = New CColumnChooser(Me)
        m_columnManager = New CColumnManager(Me)

        ' The standard strategy only stores the binder reference, so it can be created before
        ' m_bind exists; the list strategy reads Bind in its constructor and needs m_bind to exist
        ' first.
        setModeListe(False)
        m_bind = New BindingSource()
        m_grid.DataSource = m_bind

        initGridBinder()
    End Sub

    'créer le gridStyle et initialise le ColumnChooser
    Private Sub initGridBinder()
        ' Read-only descriptors get the display style; addCols applies the style after each column
        ' build.
        If m_gd.ReadOnly Then
            m_gridStyle = New CGridStyleAffichage(m_grid)
        Else
            m_gridStyle = New CGridStyleStandard(m_grid)
        End If

        m_columnChooser.initColumnChooser()
    End Sub


    'définit la source de données du grid
    Public Overridable Sub setDataSource(dts As DataSet)
        ' The layout is saved before rebinding because addCols rebuilds the columns from the
        ' descriptor, which would otherwise lose the user's current layout.
        m_columnManager.updateDescriptor()
        m_strat.setDataSource(dts)
    End Sub

    'choisit une datasource de type liste ou standard
    Public Sub setModeListe(liste As Boolean)
        ' A new strategy brings a fresh data source object; nothing is rebound until setDataSource
        ' is called.
        If (liste) Then
            m_strat = New CGridBinder2Strategy_List(Me)
        Else
            m_strat = New CGridBinder2Strategy_Standard(Me)
        End If
    End Sub

    Public Sub updateDescriptor()
        m_columnManager.updateDescriptor()
    End Sub
End Class
#End If
