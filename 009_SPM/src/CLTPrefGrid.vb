' Base for statistics and preference grid views bound through a CGridBinder. me_init creates the
' binder for the subclass's IDSpread and then calls the subclass's initIHM. addContextMenu builds
' the grid's menu from isStat and isFour; its handlers read ids from the binder's current
' DataRowView and open customer, vendor, requisition or purchase order forms. A runtime type name
' of CLTPref_purchases_delay_perCustomer flips which id columns some handlers read.
' applyLocalFilter and updateRate work on the bound DataSet to filter rows and to show the share
' of delayed lines.
Imports PeldeRex
Imports WelreRex
Imports SPM_Core

Public MustInherit Class CLTPrefGrid
    Inherits CLTPref

    ''' <summary>
    ''' Created in me_init; isModified, me_updateDescriptors and updateRate return early while it is
    ''' Nothing.
    ''' </summary>
    Protected m_gb As CGridBinder
    Private m_selManager As CDatagridviewSelectionManager
    Private m_mnuClick As EventHandler
    ''' <summary>
    ''' Kept so a mouse double click on the grid runs the same handler as the View detail menu item.
    ''' </summary>
    Private m_viewlistEventHandler As EventHandler

    ''' <summary>
    ''' Subclasses return True for vendor views. It chooses the vendor menu items and the
    ''' idfour/idcmdfour columns over the customer ones.
    ''' </summary>
    Public Overridable Function isFour() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Calls the stored handler with Nothing as both sender and arguments, so that handler must not
    ''' depend on them.
    ''' </summary>
    Private Sub mouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        m_viewlistEventHandler(Nothing, Nothing)
    End Sub
    '---------------------------------------------------------------------------------------------
    'But           : Ajoute un menu contextuel sur le grid
    '---------------------------------------------------------------------------------------------
    Protected Sub addContextMenu(ByVal ViewListEventHandler As EventHandler)
        ' In statistics mode the menu gets View detail, the customer or vendor items and, for
        ' users allowed to modify statistics, an exclude item. Otherwise it gets the customer or
        ' vendor items and a document item.
        Dim ctx As New ContextMenuStrip

        m_viewlistEventHandler = ViewListEventHandler

        If isStat() Then

            Dim viewdetails As New ToolStripMenuItem(GetLocalStr("Header_ViewDetail"), My.Resources.zoom_16, ViewListEventHandler)
            ' The grid's double click is hooked only in statistics mode, where View detail exists.
            AddHandler m_frm.grid.MouseDoubleClick, AddressOf mouseDoubleClick
            ctx.Items.Add(viewdetails)
            addViewCust(ctx)
            If GetUserRights(eCategories.Category_Statistics).R_Modify = True Then

                Dim local_str As String

                If isFour() Then
                    local_str = "Header_ExcludeVendor"
                Else
                    local_str = "Header_ExcludeCustomer"
                End If

                ctx.Items.Add(New ToolStripMenuItem(GetLocalStr(local_str), Nothing, AddressOf excludeFromStat))

            End If

        Else
            addViewCust(ctx)
            If isFour() Then
                ctx.Items.Add(New ToolStripMenuItem(GetLocalStr("Header_View_PO"), Nothing, AddressOf openPO))
            Else

                ctx.Items.Add(New ToolStripMenuItem(GetLocalStr("Header_View_Req"), Nothing, AddressOf openReq))
                'ajout du bon de commande pour le delai de livraison
                If Me.GetType().Name = "CLTPref_purchases_delay_perCustomer" Then
                    ctx.Items.Add(New ToolStripMenuItem(GetLocalStr("Header_View_PO"), Nothing, AddressOf openPO))

                End If

            End If

        End If

        m_frm.grid.ContextMenuStrip = ctx

        AddHandler m_frm.grid.CellMouseDoubleClick, AddressOf dblClick


    End Sub

    ''' <summary>
    ''' Returns 0 when no row is current, and callers treat 0 as a signal to stop. isFour picks
    ''' idfour over idClient, and other=True inverts that choice; in a customer view (isFour False)
    ''' with other True, for example, idfour is read.
    ''' </summary>
    Private Function getIDTiers(Optional other As Boolean = False) As Integer

        If m_gb.Bind.Current Is Nothing Then Return 0

        Dim realthird = isFour()
        'Logique inverse pour la vue Délai qui affiche des requisitions et des POs
        If other = True Then
            realthird = Not realthird
        End If
        If realthird = True Then
            Return CInt(CType(m_gb.Bind.Current, DataRowView)("idfour"))
        Else
            Return CInt(CType(m_gb.Bind.Current, DataRowView)("idClient"))
        End If


    End Function
    ''' <summary>
    ''' Same selection rule as getIDTiers, applied to the document columns idcmdfour and
    ''' idcmdclient.
    ''' </summary>
    Private Function getIDDoc(Optional other As Boolean = False) As Integer

        If m_gb.Bind.Current Is Nothing Then Return 0

        Dim realthird = isFour()
        'Logique inverse pour la vue Délai qui affiche des requisitions et des POs
        If other = True Then
            realthird = Not realthird
        End If
        If realthird = True Then
            Return CInt(CType(m_gb.Bind.Current, DataRowView)("idcmdfour"))
        Else
            Return CInt(CType(m_gb.Bind.Current, DataRowView)("idcmdclient"))
        End If


    End Function
    ''' <summary>
    ''' The guard reads the default column. The id actually opened is then read again with the
    ''' column choice flipped for the delay-per-customer view.
    ''' </summary>
    Private Sub openPO(ByVal sender As Object, ByVal e As System.EventArgs)

        If getIDDoc() = 0 Then Exit Sub

        Dim btherTh As Boolean = False
        'Logique inverse pour la vue Délai qui affiche des requisitions et des PO
        If Me.GetType().Name = "CLTPref_purchases_delay_perCustomer" Then
            btherTh = True
        End If

        Dim idPO As Integer

        idPO = getIDDoc(btherTh)
        Dim frm As New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, idPO)
        frm.MdiParent = m_MDI
        If frm.open() Then
            frm.Show()
        End If

    End Sub

    Private Sub openReq(ByVal sender As Object, ByVal e As System.EventArgs)

        If getIDDoc() = 0 Then Exit Sub
        Dim idReq As Integer
        idReq = getIDDoc()
        Dim frm As New FRM_REQUISITION()
        frm.IDRequisition = idReq
        frm.MdiParent = m_MDI
        If frm.open() Then
            frm.Show()
        End If

    End Sub

    ''' <summary>
    ''' Vendor views get View vendor and customer views get View customer. The delay-per-customer
    ''' view also gets View vendor, which lands above View customer because mnu is appended last.
    ''' </summary>
    Private Sub addViewCust(ctx As ContextMenuStrip)

        Dim mnu As ToolStripMenuItem


        If isFour() Then
            mnu = New ToolStripMenuItem(GetLocalStr("Header_View_Vendor"), Nothing, AddressOf openFour)
        Else
            mnu = New ToolStripMenuItem(GetLocalStr("Header_View_Customer"), Nothing, AddressOf openCust)
            'Logique inverse pour la vue Délai qui affiche des requisitions et des POs
            If Me.GetType().Name = "CLTPref_purchases_delay_perCustomer" Then
                ctx.Items.Add(New ToolStripMenuItem(GetLocalStr("Header_View_Vendor"), Nothing, AddressOf openFour))

            End If
        End If
        ctx.Items.Add(mnu)


    End Sub

    ''' <summary>
    ''' The exclusion is recorded on the server first. The row is then deleted and AcceptChanges
    ''' runs on that row, so isModified does not report the removal as a pending change. Filter, rate and line
    ''' count are refreshed last, in that order.
    ''' </summary>
    Private Sub excludeFromStat(ByVal sender As Object, ByVal e As System.EventArgs)
        If getIDTiers() = 0 Then Exit Sub
        rs_Customer.excludeFromStat(getIDTiers())
        Dim row As DataRow = CType(m_gb.Bind.Current, DataRowView).Row
        row.Delete()
        If row.RowState = DataRowState.Deleted Then row.AcceptChanges()
        applyLocalFilter()
        updateRate()
        m_frm.updateNBLines()
    End Sub

    Private Sub openCust(ByVal sender As Object, ByVal e As System.EventArgs)
        If getIDTiers() = 0 Then Exit Sub

        Dim ID As Integer
        ID = getIDTiers()

        Dim frm As New FRM_CUSTOMER
        frm.IDTiers = ID
        frm.MdiParent = m_MDI
        If frm.open() Then
            frm.Show()
        End If
    End Sub
    ''' <summary>
    ''' For the delay-per-customer view the vendor id comes from the flipped column choice, while
    ''' the guard above reads the default column.
    ''' </summary>
    Private Sub openFour(ByVal sender As Object, ByVal e As System.EventArgs)
        If getIDTiers() = 0 Then Exit Sub

        Dim btherTh As Boolean = False
        'Logique inverse pour la vue Délai qui affiche des requisitions et des PO
        If Me.GetType().Name = "CLTPref_purchases_delay_perCustomer" Then
            btherTh = True
        End If

        Dim ID As Integer

        ID = getIDTiers(btherTh)
        Dim frm As New FRM_VENDOR
        frm.IDTiers = ID
        frm.MdiParent = m_MDI
        If frm.open() Then
            frm.Show()
        End If
    End Sub


    Private Sub dblClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

    End Sub


    ''' <summary>
    ''' Does nothing when the subclass disallows local filtering. If no radio button is checked, the
    ''' current filter stays. The not-justified option tests NBDAYS_OF_DELAY_NOT_JUSTIFIED for the
    ''' dispatching delay view and DELAY_JUSTIFIED for every other view.
    ''' </summary>
    Public Overrides Sub applyLocalFilter()
        If allowLocalFilter() = False Then Exit Sub

        If m_frm.rb_all.Checked Then
            m_gb.Bind.RemoveFilter()
        ElseIf m_frm.rb_delayed.Checked Then
            m_gb.Bind.Filter = "NBDAYS_OF_DELAY > 0"
        ElseIf m_frm.rb_notJustified.Checked Then

            If Me.GetType() Is GetType(CLTPref_dispatching_delay_perCustomer) Then
                m_gb.Bind.Filter = "NBDAYS_OF_DELAY > 0 AND (NBDAYS_OF_DELAY_NOT_JUSTIFIED > 0)"
            Else
                m_gb.Bind.Filter = "NBDAYS_OF_DELAY > 0 AND (DELAY_JUSTIFIED IS NULL OR DELAY_JUSTIFIED = 0)"
            End If
        End If
        m_frm.updateNBLines()

    End Sub

 Public Overrides Sub exportExcel()
        CExcelWithSmartXLS.ExportGrid(m_frm.grid, m_frm.Text)

    End Sub

    ''' <summary>
    ''' Any added, edited or deleted row not yet accepted in the bound DataSet counts as modified; a
    ''' data source of another type makes the cast throw.
    ''' </summary>
    Public Overrides Function isModified() As Boolean

        If m_gb Is Nothing Then Return False
        If m_gb.Bind.DataSource Is Nothing Then Return False

        Return CType(m_gb.Bind.DataSource, Data.DataSet).GetChanges IsNot Nothing
    End Function

    Public MustOverride Function isStat() As Boolean
    Public MustOverride Function allowLocalFilter() As Boolean
    Public MustOverride Sub initIHM()
    Public MustOverride ReadOnly Property IDSpread As Integer



    Protected Overrides Sub me_updateDescriptors()
        If m_gb Is Nothing Then Exit Sub
        m_gb.updateDescriptor()
    End Sub

    ''' <summary>
    ''' The binder and selection manager are created before initIHM runs, so subclass setup can rely
    ''' on m_gb.
    ''' </summary>
    Public Overrides Sub me_init()
        m_gb = New CGridBinderSPM(IDSpread, m_frm.grid)
        m_gb.setReadonlyColor(DonneesStandard.Constantes.Grid_ReadonlyColor)
        m_selManager = New CDatagridviewSelectionManager(m_frm.grid)

        ' Stays disabled unless initIHM or other code enables it.
        m_frm.rb_notJustified.Enabled = False
        initIHM()


    End Sub

    ''' <summary>
    ''' Column names summed by updateRate; subclasses override these two methods to point at other
    ''' columns.
    ''' </summary>
    Public Overridable Function delayedLinesLabel() As String
        Return "NB_LINES_DELAYED"
    End Function
    Public Overridable Function linesLabel() As String
        Return "NB_LINES"
    End Function


    ''' <summary>
    ''' Counts the rows the grid currently shows.
    ''' </summary>
    Public Overrides Function getNBLines() As Integer
        Return m_frm.grid.RowCount
    End Function
    ''' <summary>
    ''' Sums both columns over every row of the first table, read directly and not through the
    ''' filter, and shows the delayed share as a percentage rounded to one decimal. For example, 3
    ''' delayed out of 40 lines gives 100*(3/40)=7.5, and the diagram gets 92.5 and 7.5. With zero
    ''' lines the Decimal division throws and the catch clears the rate box; a DBNull value lands
    ''' there too. A deleted row that was not accepted would also throw when read, which
    ''' excludeFromStat avoids by accepting its deletion.
    ''' </summary>
    Protected Overrides Sub updateRate()

        Try


            If m_gb Is Nothing Then
                Exit Sub
            End If
            If m_gb.Bind.DataSource Is Nothing Then Exit Sub


            Dim rate As Decimal = 0
            Dim nbLinesDelayed As Decimal = 0
            Dim nbLines As Decimal = 0

            For Each row As DataRow In CType(m_gb.Bind.DataSource, DataSet).Tables(0).Rows

                nbLinesDelayed += CDec(row(delayedLinesLabel()))
                nbLines += CDec(row(linesLabel()))

            Next

            rate = 100 * (nbLinesDelayed / nbLines)


            m_frm.tbx_rate.Text = CStr(Math.Round(rate, 1))

            Dim diag As New CDiagram
            diag.addValue(Color.CornflowerBlue, Math.Round(100 - rate, 1))
            diag.addValue(Color.Orange, Math.Round(rate, 1))
            m_frm.cam.setDiagram(diag)

        Catch ex As Exception
            m_frm.tbx_rate.Text = ""
        End Try

    End Sub
End Class
