' A confirmation page that refreshes the filtered raw data and collects the chosen column's value
' from each row. It passes that list to IsPnValid and turns the results into a grid with Found,
' Valid and Duplicate flags, plus summary counts. A valid part number seen a second time is marked
' invalid. The edited result list is then stored back in the data object for later pages.
Imports TalvoVia
Imports SPM_Core

Public Class usr_PNImport_pn_confirmation
    Private m_result As List(Of CImportPN)
    Private m_pns As New ArrayList

    Public Overrides Sub EnterFromNext()
        Dim obj As CWiz_importObject_PNImport = Process.DataObject

        DebutAttente()

        m_pns.Clear()
        obj.updateDtsRawFiltre()

        Dim ds As DataSet = obj.DtsRawFiltre
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            ' ColIndex is the column the user selected on the previous page.
            m_pns.Add(ds.Tables(0).Rows(i)(obj.ColIndex))
        Next

        m_result = SPM_Core.Module1.rs_PN.IsPnValid(m_pns)

        '---------------------------------
        ' Load result
        '---------------------------------
        Dim dts As New DataSet
        Dim dt As New DataTable

        dt.Columns.Add("PN")
        dt.Columns.Add("Found", GetType(Boolean))
        dt.Columns.Add("Valid", GetType(Boolean))
        dt.Columns.Add("Duplicate", GetType(Boolean))

        dts.Tables.Add(dt)

        Dim hs As New HashSet(Of String)

        Dim duplicateLine As Integer = 0


        For i As Integer = 0 To m_result.Count - 1
            Dim dr As DataRow = dts.Tables(0).NewRow
            dr(0) = m_result(i).PN


            dr(1) = m_result(i).PNISFound
            If m_result(i).PNISValid Then
                ' HashSet.Add returns False for a value already added, so only the second and
                ' later copies are flagged. Invalid rows are never checked and keep Duplicate
                ' empty. For valid X, Y, X, the third row gets Duplicate True and Valid False, and
                ' duplicateLine becomes 1.
                Dim tmp As Boolean = Not hs.Add(m_result(i).PN)
                dr(3) = tmp

                If tmp Then
                    ' This changes the result item itself, so obj.Result also carries the
                    ' duplicate as invalid.
                    m_result(i).PNISValid = False
                    duplicateLine += 1
                End If
            End If

            dr(2) = m_result(i).PNISValid

            dts.Tables(0).Rows.Add(dr)
        Next

        bind.DataSource = dts
        bind.DataMember = dts.Tables(0).TableName

        grid.DataSource = bind

        grid.Columns("Found").Width = 50
        grid.Columns("Valid").Width = 50
        grid.Columns("Duplicate").Width = 50

        grid.Columns("PN").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        lbl_lignes.Text = dts.Tables(0).Rows.Count.ToString & " lines :"
        lbl_found.Text = dts.Tables(0).Select("found = 1").Length.ToString & " already existing PN"
        ' Valid = 0 counts both bad-character rows and demoted duplicates, so subtracting
        ' duplicateLine leaves only the rejected ones. For example, 3 invalid rows with 1
        ' duplicate give "2 invalid PN".
        lbl_notfound.Text = (dts.Tables(0).Select("Valid = 0").Length - duplicateLine).ToString & " invalid PN - Forbidden characters"
        lbl_duplicate.Text = duplicateLine & " duplicated PN"
        FinAttente(False)

        obj.Result = m_result
    End Sub

    Public Overrides Function AllowNext() As Boolean
        Return True
    End Function

    Private Sub chk_notFound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_notFound.CheckedChanged
        If chk_notFound.Checked Then
            ' Demoted duplicates also have Valid false, so they appear under this filter too.
            bind.Filter = "Valid = 0"
        Else
            bind.RemoveFilter()
        End If
    End Sub

    Public Overrides Sub onGoNext()

    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Confirm PN"
        End Get
    End Property

    Private Sub usr_PNImport_pn_confirmation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
