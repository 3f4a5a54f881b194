' Confirmation page that checks which selected part numbers already exist. On entry it refreshes
' the filtered copy of the raw data, reads the chosen column from every filtered row, and sends
' the values to rs_PN.IsPnValid. Each returned CImportPN becomes one PN/Found row in a new table
' bound to the grid. Line and found counts are shown, and the result list is stored on the shared
' object. A checkbox narrows the grid to part numbers that were not found.
Imports TalvoVia
Imports SPM_Core.Module1

Public Class usr_SIPn_confirmation
    Inherits DRADEREX_Wizard.USR_Wizard

    Private m_result As List(Of CImportPN)
    Private m_pns As New ArrayList

    Public Overrides Sub EnterFromNext()

        Dim obj As CWiz_StockImportObject = DirectCast(Process.DataObject, CWiz_StockImportObject)

        'Mettre en place le pn filtre
        obj.updateDtsRawFiltre()

        Module1.DebutAttente()

        m_pns.Clear()

        ' Values come from DtsRawFiltre, which was refreshed just above, not from the raw set that
        ' the selection page showed.
        Dim dtsR As DataSet = obj.DtsRawFiltre

        For i = 0 To dtsR.Tables(0).Rows.Count - 1
            ' ColIndex is the column the user picked on the part-number page; the row index chosen
            ' there is not used here.
            m_pns.Add(dtsR.Tables(0).Rows(i)(obj.ColIndex))
        Next

        'On recupere le resultat sous la forme d'une liste de CImportPN
        m_result = rs_PN.IsPnValid(m_pns)

        Dim dts As New DataSet()
        Dim dtb As New DataTable
        dtb.Columns.Add("PN")
        dtb.Columns.Add("Found", GetType(Boolean))
        dts.Tables.Add(dtb)

        ' Result rows keep the order of the returned list, one grid line for each CImportPN.
        For i = 0 To m_result.Count - 1
            Dim row As DataRow = dts.Tables(0).NewRow
            row(0) = m_result(i).PN
            row(1) = m_result(i).PNISFound
            dts.Tables(0).Rows.Add(row)
        Next

        obj.DtsRawFiltre.AcceptChanges()

        bind.DataSource = dts
        bind.DataMember = dts.Tables(0).TableName
        grid.DataSource = bind
        grid.Columns("Found").Width = 50
        grid.Columns("PN").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        lbl_lignes.Text = dts.Tables(0).Rows.Count.ToString & " lines :"
        ' The filter compares the Boolean column with 1, so only true values count; 10 lines with
        ' 3 found shows "3 already existing PN".
        lbl_found.Text = dts.Tables(0).Select("found = 1").Length.ToString & " already existing PN"

        Module1.FinAttente(False)

        obj.Result = m_result

    End Sub

    Public Overrides Function AllowNext() As Boolean
        Return True
    End Function

    Private Sub chk_notFound_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_notFound.CheckedChanged
        If chk_notFound.Checked Then
            ' Filters the binding source only, so the counts in the labels stay those of the full
            ' table.
            bind.Filter = "found = 0"
        Else
            bind.RemoveFilter()
        End If
    End Sub

    Public Overrides Sub onGoNext()
        'Do nothing
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Confirmation"
        End Get
    End Property
End Class
