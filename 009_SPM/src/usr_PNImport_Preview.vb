' Shows the final wizard step of a part-number import: a grid preview of the parsed rows, followed
' by the call that writes them. Load builds an empty table schema once. EnterFromNext refills that
' table from the import object's Result list each time the step is entered, using the wizard's
' constant values where no source column was mapped and enforcing the
' rotable/reparable/serialisable chain. onGoNext hands the whole dataset to the insert routine.
' The process's data object must be set before Load, because Load caches it in m_obj and
' EnterFromNext reads only from that field.
Imports DRADEREX_Wizard

Public Class usr_PNImport_Preview
    Inherits DRADEREX_Wizard.USR_Wizard


#Region "variables"

    Private m_row As Integer
    Private m_col As Integer
    ''' <summary>
    ''' Import settings and parsed rows, cast from the process data object in Load and read by
    ''' EnterFromNext for every row it builds.
    ''' </summary>
    Private m_obj As CWiz_importObject_PNImport
    Private m_chargement As Boolean = False
    Private m_bind As New CBindingSourceNotSortable
    ''' <summary>
    ''' Holds the single preview table; Load creates it, EnterFromNext refills it, and onGoNext
    ''' sends it to the insert.
    ''' </summary>
    Private dataset As New DataSet

#End Region

#Region "init"

    'Je renvoi le titre
    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Result preview"
        End Get
    End Property

    Private Sub usr_PNImport_Preview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim table As New Data.DataTable
        m_obj = CType(m_process.DataObject, CWiz_importObject_PNImport)

        'ajout des colones pour la creation du dts
        table.Columns.Add("PN")
        table.Columns.Add("PNISFOUND", GetType(Boolean))
        table.Columns.Add("PNISVALID", GetType(Boolean))
        table.Columns.Add("DESC")
        table.Columns.Add("IDDESC")
        table.Columns.Add("DESCISFOUND", GetType(Boolean))
        table.Columns.Add("DESCTOUPDATE", GetType(Boolean))
        table.Columns.Add("IDFAMILLE")
        table.Columns.Add("FAMILLE")
        table.Columns.Add("IDFABRIQUANT")
        table.Columns.Add("FABRIQUANT")
        table.Columns.Add("IDUOM")
        table.Columns.Add("UOM")
        table.Columns.Add("IDEFFECTIVITE")
        table.Columns.Add("EFFECTIVITE")
        table.Columns.Add("SERIALISABLE", GetType(Boolean))
        table.Columns.Add("REPARABLE", GetType(Boolean))
        table.Columns.Add("ROTABLE", GetType(Boolean))
        table.Columns.Add("VALIDSERIALISABLE", GetType(Boolean))
        table.Columns.Add("VALIDREPARABLE", GetType(Boolean))
        table.Columns.Add("VALIDROTABLE", GetType(Boolean))

        ' The table is added once per load, which is why the other methods can address it as
        ' Tables(0).
        dataset.Tables.Add(table)

    End Sub

#End Region

#Region "Navigation"

    Public Overrides Sub EnterFromNext()
        Dim obj As CWiz_importObject_PNImport = CType(m_process.DataObject, CWiz_importObject_PNImport)

        ' Clearing first means re-entering this step after going back rebuilds the preview instead
        ' of appending duplicate rows.
        dataset.Tables(0).Rows.Clear()

        For i As Integer = 0 To m_obj.Result.Count - 1
            Dim row As DataRow = dataset.Tables(0).NewRow
            row.Item("PN") = m_obj.Result(i).PN
            row.Item("PNISFOUND") = m_obj.Result(i).PNISFound
            row.Item("PNISVALID") = m_obj.Result(i).PNISValid
            row.Item("DESC") = m_obj.Result(i).DESC
            row.Item("IDDESC") = m_obj.Result(i).idDESC
            row.Item("DESCISFOUND") = m_obj.Result(i).DESCISFound
            ' When description updates are switched off, every row gets False regardless of its
            ' own per-row flag.
            If m_obj.UpdateDESC Then
                row.Item("DESCTOUPDATE") = m_obj.Result(i).DESCtoUpdate
            Else
                row.Item("DESCTOUPDATE") = 0 'False
            End If
            ' A column index of -1 means the constant family fills every row, as for the
            ' manufacturer, unit and effectivity below.
            If m_obj.colFamille = -1 Then
                row.Item("IDFAMILLE") = m_obj.ConstIDFamille
                row.Item("FAMILLE") = m_obj.ConstFamille
            Else
                row.Item("IDFAMILLE") = m_obj.Result(i).idFamille
                row.Item("FAMILLE") = m_obj.Result(i).Famille
            End If
            If m_obj.ColFab < 0 Then
                row.Item("IDFABRIQUANT") = m_obj.ConstIDFAB
                row.Item("FABRIQUANT") = m_obj.ConstFab
            Else
                row.Item("IDFABRIQUANT") = m_obj.Result(i).idFabriquant
                row.Item("FABRIQUANT") = m_obj.Result(i).Fabriquant
            End If
            If m_obj.colUOM = -1 Then
                row.Item("IDUOM") = m_obj.ConstIDUOM
                row.Item("UOM") = m_obj.ConstUOM
            Else
                row.Item("IDUOM") = m_obj.Result(i).idUOM
                row.Item("UOM") = m_obj.Result(i).UOM
            End If
            If m_obj.colEffectivite = -1 Then
                row.Item("IDEFFECTIVITE") = m_obj.ConstIDEffectivity
                row.Item("EFFECTIVITE") = m_obj.ConstEffectivite
            Else
                row.Item("IDEFFECTIVITE") = m_obj.Result(i).idEffectivite
                row.Item("EFFECTIVITE") = m_obj.Result(i).Effectivite
            End If
            ' For the three flags, "no column" is 0 rather than -1. The wizard's constant flag
            ' then fills the row, and its validity is set to True so the row still passes the grid
            ' filter.
            If m_obj.colSerialise = 0 Then
                row.Item("SERIALISABLE") = m_obj.FlgSerialise
                row.Item("VALIDSERIALISABLE") = True
            Else
                row.Item("VALIDSERIALISABLE") = m_obj.Result(i).FlgValidSerialise
                row.Item("SERIALISABLE") = m_obj.Result(i).FlgSerialise
            End If
            If m_obj.colReparable = 0 Then
                row.Item("REPARABLE") = m_obj.FlgReparable
                row.Item("VALIDREPARABLE") = True
            Else
                row.Item("VALIDREPARABLE") = m_obj.Result(i).FlgValidReparable
                row.Item("REPARABLE") = m_obj.Result(i).FlgReparable
            End If
            If m_obj.colRotable = 0 Then
                row.Item("ROTABLE") = m_obj.FlgRotable
                row.Item("VALIDROTABLE") = True
            Else
                row.Item("VALIDROTABLE") = m_obj.Result(i).FlgValidRotable
                row.Item("ROTABLE") = m_obj.Result(i).FlgRotable
            End If
            ' Rotable implies reparable, and reparable implies serialisable. The order matters: a
            ' rotable row with both other flags False first gets REPARABLE True, and then
            ' SERIALISABLE True.
            If row.Item("ROTABLE") = True Then
                row.Item("REPARABLE") = True
            End If
            If row.Item("REPARABLE") = True Then
                row.Item("SERIALISABLE") = True
            End If

            dataset.Tables(0).Rows.Add(row)
        Next
        Bind.DataSource = dataset
        Bind.DataMember = dataset.Tables(0).TableName
        ' The grid shows only part numbers that were not found, are valid and have all three flags
        ' valid. The filter changes only the view, not the rows in the table.
        Bind.Filter = "PNISFOUND = 0 and PNISVALID = 1  and VALIDSERIALISABLE = 1 and VALIDREPARABLE= 1 and VALIDROTABLE= 1"
    End Sub

    Public Overrides Sub onGoNext()


        ' The wait state is ended in the Finally block, so it is cleared even if the insert
        ' throws.
        DebutAttente()
        Try
        Dim obj As CWiz_importObject_PNImport = CType(m_process.DataObject, CWiz_importObject_PNImport)

        ' Times only the insert call; the elapsed milliseconds go to the debug output.
        Dim sw As New System.Diagnostics.Stopwatch
        sw.Start()
        ' Passes the whole dataset, including rows hidden by the preview filter, along with the
        ' current user's ID. The return value is stored on the shared data object.
        obj.resultat_fin = SPM_Core.Module1.rs_PN.insertPNImport(dataset, User.IDUser)
        sw.Stop()
        Debug.WriteLine("temps total de la fonction RS_Vendor.UpdatePriceList() :")
        Debug.WriteLine("-- " & sw.Elapsed.TotalMilliseconds.ToString)
        Finally
            FinAttente(False)
        End Try
    End Sub

#End Region


End Class
