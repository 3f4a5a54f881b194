' Backs a column-chooser window whose DataContext is the window itself, so its XAML binds to List.
' init fills a BindingList of ColumnChooserData from the grid binder's rows, leaving out private
' and compulsory rows. The rows are ordered by rang when the grid binder reports preferences
' available, and by RANGDEFAUT otherwise. Setting Visible on an entry updates the row's visible
' flag and then asks the grid binder to refresh that column by NOMCHAMPS.
Imports System.Windows.Controls
Imports System.ComponentModel
Imports PeldeRex

Partial Public Class win_columnChooser
    Private m_gb As CGridBinderWPF
    Private m_translator As ITextTranslator
    Private m_list As IList(Of ColumnChooserData)

    ''' <summary>
    ''' One chooser entry that wraps a column row, with its translated header and starting
    ''' visibility.
    ''' </summary>
    Public Class ColumnChooserData
        Private m_gd As CGridBinderWPF
        Private m_header As String
        Private m_visible As Boolean
        Private m_col As DTS_SpreadColonnes.TBL_SpreadColonneRow

        Private Sub pc(ByVal name As String)
        End Sub

        Sub New(ByVal gd As CGridBinderWPF, ByVal header As String, ByVal visible As Boolean, ByVal col As DTS_SpreadColonnes.TBL_SpreadColonneRow)
            m_header = header
            m_visible = visible
            m_col = col
            m_gd = gd
        End Sub

        Public Property Header() As String
            Get
                Return m_header
            End Get
            Set(ByVal value As String)
                m_header = value
            End Set
        End Property


        Public Property Visible() As Boolean
            Get
                Return m_visible
            End Get
            Set(ByVal value As Boolean)
                m_visible = value
                ' The row is written first, so it already holds the new value when
                ' updateGridVisibility runs. With no grid binder, the row is still updated but the
                ' refresh is skipped.
                col.visible = value
                If Not m_gd Is Nothing Then
                    m_gd.updateGridVisibility(Col.NOMCHAMPS)
                End If
            End Set
        End Property



        Property Col() As DTS_SpreadColonnes.TBL_SpreadColonneRow
            Get
                Return m_col
            End Get
            Set(ByVal value As DTS_SpreadColonnes.TBL_SpreadColonneRow)
                m_col = value
            End Set
        End Property
    End Class

    Sub New(ByVal gb As CGridBinderWPF, ByVal translator As ITextTranslator)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_gb = gb
        m_translator = translator
        Me.DataContext = Me
        init()
    End Sub

    Private Sub init()
        m_list = New BindingList(Of ColumnChooserData)
        Dim rowTemp = From row As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_gb.Rows Where Not row._PRIVATE AndAlso Not row.COMPULSORY Select row
        Dim listOrdered As IEnumerable(Of DTS_SpreadColonnes.TBL_SpreadColonneRow)
        If m_gb.isPrefAvailaible Then
            listOrdered = From row In rowTemp Order By row.rang Select row
        Else
            listOrdered = From row In rowTemp Order By row.RANGDEFAUT Select row
        End If

        Dim lCols As List(Of DTS_SpreadColonnes.TBL_SpreadColonneRow) = listOrdered.ToList

        For Each r As DTS_SpreadColonnes.TBL_SpreadColonneRow In lCols
            Dim b As Boolean
            ' Each row's starting state comes from its visible flag when a preference exists for
            ' that row, and from VISIBLEDEFAUT otherwise. For example, a row with no preference
            ' and VISIBLEDEFAUT true starts checked.
            If m_gb.isPrefAvailaible(r) Then
                b = r.visible
            Else
                b = r.VISIBLEDEFAUT
            End If
            ' The entry shows the translator's localized text for HEADER, not HEADER itself.
            Dim data As New ColumnChooserData(m_gb, m_translator.getLocalStr(r.HEADER), b, r)
            m_list.Add(data)
        Next
    End Sub

    ReadOnly Property List() As IList(Of ColumnChooserData)
        Get
            Return m_list
        End Get
    End Property
End Class
