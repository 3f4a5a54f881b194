' Lets the user say whether imported part numbers are rotable: none are, all are, or each row's
' value is read from a column picked by clicking the raw import grid. AllowNext writes the choice
' to the shared import data object. colRotable stays 0 for the first two options and holds the
' picked column index for the third, and the confirmation page reads that index. A per-row choice
' needs a clicked column unless one was stored on an earlier pass.
Imports TalvoVia
Imports AMS_Wizard

Public Class usr_PNImport_rotable
    Inherits USR_Wizard

    Private m_row As Integer
    ''' <summary>
    ''' Index of the last clicked grid column; it stays 0 until a cell is clicked, and 0 is rejected
    ''' as a rotable column.
    ''' </summary>
    Private m_col As Integer
    Private m_obj As CWiz_importObject_PNImport
    Private m_chargement As Boolean = False
    Private m_bind As New CBindingSourceNotSortable
    ''' <summary>
    ''' True once a cell has been clicked since the page was last re-entered from a later page.
    ''' </summary>
    Private m_change As Boolean


    Private Sub usr_PNImport_rotable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        RB_Norotable.Checked = True
        m_obj = m_process.DataObject

        ' The grid shows the raw imported table, so its column indexes are the ones stored in
        ' colRotable and read back on the confirmation page.
        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = m_bind

        TBX_RotableColonne.ReadOnly = True
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Rotable"
        End Get
    End Property

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick

        ' Clicks on the row header report a negative column index and are ignored.
        If e.ColumnIndex < 0 Then Exit Sub
        m_col = e.ColumnIndex
        Dim NomColonne As String = grid.Columns(m_col).Name
        TBX_RotableColonne.Text = NomColonne
        m_change = True
    End Sub
    Overrides Function AllowNext() As Boolean
        Dim retour As Boolean = True
        EP.Clear()

        If RB_Norotable.Checked Then
            m_obj.FlgRotable = False
            m_obj.colRotable = 0
        End If

        If RB_Rotable.Checked Then
            m_obj.FlgRotable = True
            m_obj.colRotable = 0
        End If

        If RB_RotableAuto.Checked Then
            ' Three cases: a fresh click on column 1 or later is stored; a fresh click on column
            ' 0, or no column ever stored, shows an error and blocks Next; with no fresh click and
            ' an index already stored, e.g. 3 from an earlier pass, that index is kept.
            If m_change AndAlso m_col > 0 Then
                Dim NomColonne As String = grid.Columns(m_col).Name
                m_obj.colRotable = m_col
            ElseIf m_change OrElse m_obj.colRotable = 0 Then
                EP.SetError(TBX_RotableColonne, "Select a cell of the rotable column; the first column cannot be used.")
                retour = False
            End If
        End If

        Return retour

    End Function

    Public Overrides Sub onGoNext()


    End Sub

    Public Overrides Sub EnterFromBack()
        MyBase.EnterFromBack()
        ' Clearing the flag means returning here keeps the previously stored column unless the
        ' user clicks again.
        m_change = False

    End Sub

    Private Sub RB_NoReparable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Norotable.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        TBX_RotableColonne.Enabled = False
    End Sub

    Private Sub RB_Rotable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Rotable.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        LBL.Visible = False
        TBX_RotableColonne.Enabled = False
    End Sub

    Private Sub RB_RotableAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_RotableAuto.CheckedChanged
        'Attention datasource ne peut pas etre initialisé dans le evnt check changed du rb
        grid.Visible = True
        LBL.Enabled = True
        LBL.Visible = True
        TBX_RotableColonne.Enabled = True
        ' Relies on rowIndex being within the grid's row count; the grid was already bound in
        ' Load.
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub
End Class
