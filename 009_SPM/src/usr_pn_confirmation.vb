' Checks each part number taken from the imported raw data against a lookup and shows which were
' found. On entering from the previous step, it collects the values of the chosen column from the
' chosen row downward and passes them to rs_PN.IsPnFound. It then copies the returned PN and found
' flag into a two-column table, which is bound to the grid and summarised in three counters. The
' check is skipped when the break manager already reports IsPN. Moving on hands the result list to
' the break manager.
Imports AMS_Wizard
Imports TalvoVia
Public Class usr_pn_confirmation
    Inherits AMS_Wizard.USR_Wizard

    Private m_result As List(Of CPriceList_PN)
    Private m_pns As New ArrayList

    'lance l'algo, vérifie si un PN du workbook est dans la table BPCS, met à jour dans la grid
    Public Overrides Sub EnterFromNext()
        Dim obj As CWiz_importObject = Me.Process.DataObject
        ' Returning here leaves the grid, the counters and m_result as they were.
        If obj.BreakManager.IsPN = True Then
            Return
        End If

        DebutAttente()

        m_pns.Clear()
        obj.BreakManager.ClearFromImport()

        Dim m_r As DataSet
        m_r = DirectCast(Me.Process.DataObject, CWiz_importObject).DtsRaw

        ' For example, with rowIndex 2 and 10 rows, rows 2 to 9 are read, giving eight values;
        ' rows above the chosen cell are ignored.
        For i As Integer = obj.rowIndex To m_r.Tables(0).Rows.Count - 1
            m_pns.Add(m_r.Tables(0).Rows(i).Item(obj.ColIndex))
        Next

        m_result = SPM_Core.Module1.rs_PN.IsPnFound(m_pns)

        Dim ds As New DataSet
        Dim dt As New DataTable
        dt.Columns.Add("PN")
        dt.Columns.Add("Found", GetType(Boolean))
        ds.Tables.Add(dt)

        For i As Integer = 0 To m_result.Count - 1
            Dim row As DataRow = ds.Tables(0).NewRow
            row(0) = m_result(i).PN
            row(1) = m_result(i).ISFound
            ds.Tables(0).Rows.Add(row)
        Next

        bind.DataSource = ds
        bind.DataMember = ds.Tables(0).TableName

        grid.DataSource = bind
        lbl_lignes.Text = ds.Tables(0).Rows.Count.ToString & " lines :"
        lbl_found.Text = ds.Tables(0).Select("found = 1").Length.ToString & " PN found"
        lbl_notfound.Text = ds.Tables(0).Select("found = 0").Length.ToString & " PN not found"

        FinAttente(False)


    End Sub

    Public Overrides Function AllowNext() As Boolean
        Return True
    End Function

    Private Sub chk_notFound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_notFound.CheckedChanged
        If chk_notFound.Checked Then
            ' When checked, the grid shows only rows whose Found value is false; unchecking shows
            ' all rows again.
            bind.Filter = "found = 0"
        Else
            bind.RemoveFilter()
        End If

    End Sub

    Public Overrides Sub onGoNext()
        ' Passes on the list from the most recent check.
        DirectCast(m_process.DataObject, CWiz_importObject).BreakManager.setPN(m_result)
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Confirmation"
        End Get
    End Property
End Class
