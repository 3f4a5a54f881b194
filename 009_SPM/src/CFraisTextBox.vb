' Shows fees in a read-only, right-aligned text box: the text is the total and the balloon tooltip
' lists each fee. Setting Frais or FraisManager calls afficheFrais, which builds the tooltip and
' then afficheTotalFrais. afficheTotalFrais hands the fee array to the manager and shows its
' TotalFrais. Until both the array and the manager are set, the text stays empty.
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports TalvoVia
Public Class CFraisTextBox
    Inherits TextBox

    Private m_fraisManager As CFraisManager
    Private m_frais() As CFrais
    Private m_tooltip As ToolTip
    ''' <summary>
    ''' Currency table, loaded on the first afficheFrais call and reused afterwards.
    ''' </summary>
    Private m_dtsDevises As Dataset_Simple.DataTable1DataTable

    Public Sub New()
        MyBase.New()
        m_tooltip = New ToolTip
        m_tooltip.IsBalloon = True
        m_tooltip.ReshowDelay = 1
        m_tooltip.InitialDelay = 1
        Me.TextAlign = HorizontalAlignment.Right
        m_tooltip.AutoPopDelay = 900000
        Me.ReadOnly = True
        Cursor = Cursors.Default
    End Sub

    Public Property FraisManager() As CFraisManager
        Get
            Return m_fraisManager
        End Get
        Set(ByVal value As CFraisManager)
            m_fraisManager = value
            If (Not m_fraisManager Is Nothing) Then
                afficheFrais()
                ' setSaved runs after afficheFrais, which has already pushed m_frais into the
                ' manager through its Frais property.
                m_fraisManager.setSaved()
            End If
        End Set
    End Property

    Public WriteOnly Property Frais() As CFrais()
        Set(ByVal value() As CFrais)
            m_frais = value
            afficheFrais()
        End Set
    End Property

    Private Sub afficheFrais()
        Dim strToolTip As String = ""
        Dim ifrais As CFrais

        ' Loaded lazily so that setting properties before display does no standard-data lookup
        ' until a fee list is first shown.
        If m_dtsDevises Is Nothing Then m_dtsDevises = DonneesStandard.Devises()
        If Not m_frais Is Nothing Then
            For i As Integer = 0 To m_frais.Length - 1
                ifrais = m_frais(i)
                ' Each fee becomes "name : value", with the value at four decimals in the current
                ' culture, e.g. 12.5 gives "12.5000". The currency label follows only when
                ' IDDevise matches an ID row in the table.
                strToolTip &= ifrais.Frais & " : " & ifrais.Valeur.ToString("0.0000")
                If (m_dtsDevises.Select("ID = " & ifrais.IDDevise)).Length > 0 Then
                    strToolTip += " " & m_dtsDevises.Select("ID = " & ifrais.IDDevise)(0).Item("libelle")
                End If

                ' The newline goes between entries only, so the last fee ends the tooltip without
                ' a trailing line break.
                If i <> m_frais.Length - 1 Then
                    strToolTip &= VB.vbNewLine
                End If
            Next
            m_tooltip.SetToolTip(Me, strToolTip)
        Else
            ' A Nothing array removes the tooltip. An empty array instead sets an empty tooltip
            ' text.
            m_tooltip.RemoveAll()
        End If
        afficheTotalFrais()
    End Sub

    Private Sub afficheTotalFrais()
        If m_frais Is Nothing Then
            Me.Text = ""
        ElseIf m_fraisManager Is Nothing Then
            Me.Text = ""
        Else
            ' The manager computes TotalFrais from the array given here, so this assignment must
            ' happen before the total is read.
            m_fraisManager.Frais() = m_frais
            Me.Text = m_fraisManager.TotalFrais.ToString("0.0000")
        End If
    End Sub


End Class
