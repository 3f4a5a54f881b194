''' <summary>
''' Price list wizard, several price columns (vertical mode): each chosen column is a price break
''' with the minimum quantity the user gives it (CColPrice), as the price breaks page of the older
''' import does.
''' </summary>
Public Class usr_pl_price_vertical
    Inherits usr_pl_columnChoice

    ''' <summary>
    ''' These controls are built in code. The list sits at the right, and the grid is narrowed to
    ''' 440 to leave it room.
    ''' </summary>
    Friend WithEvents LBL_MOQ As New System.Windows.Forms.Label
    Friend WithEvents TBX_MOQ As New System.Windows.Forms.TextBox
    Friend WithEvents BTN_ADD As New System.Windows.Forms.Button
    Friend WithEvents BTN_DELETE As New System.Windows.Forms.Button
    Friend WithEvents LB As New System.Windows.Forms.ListBox
    ''' <summary>
    ''' It binds ColPrices to LB. Its Current is the list entry BTN_DELETE removes.
    ''' </summary>
    Private m_bindPrices As New BindingSource

    Public Sub New()
        MyBase.New()
        Me.Title = "Select the price columns"
        Me.LBL.Text = "Click a cell of a price column, give its minimum qty and add it"
        LBL_MOQ.Text = "Min qty"
        LBL_MOQ.AutoSize = True
        LBL_MOQ.Location = New Point(10, 45)
        TBX_MOQ.Location = New Point(60, 42)
        TBX_MOQ.Size = New Size(60, 20)
        BTN_ADD.Text = "Add"
        BTN_ADD.Location = New Point(130, 40)
        BTN_DELETE.Text = "Delete"
        BTN_DELETE.Location = New Point(210, 40)
        LB.Location = New Point(460, 80)
        LB.Size = New Size(150, 260)
        LB.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
        grid.Width = 440
        Me.Controls.AddRange(New Control() {LBL_MOQ, TBX_MOQ, BTN_ADD, BTN_DELETE, LB})
    End Sub

    Protected Overrides ReadOnly Property Applicable() As Boolean
        Get
            Return m_obj.ModeVertical
        End Get
    End Property

    ''' <summary>
    ''' The list is bound before the base call. That call may skip this page in horizontal mode, so
    ''' binding first leaves LB bound even then.
    ''' </summary>
    Public Overrides Sub EnterFromNext()
        If m_obj Is Nothing Then m_obj = Process.DataObject
        m_bindPrices.DataSource = m_obj.ColPrices
        LB.DataSource = m_bindPrices
        LB.DisplayMember = "ColumnName"
        MyBase.EnterFromNext()
    End Sub

    ''' <summary>
    ''' The checks run in order and only the first failure is marked. Columns are compared by name,
    ''' the text taken from the grid header, and breaks by minimum quantity. For example, adding
    ''' "P2" with 100 fails when "P1" already has 100.
    ''' </summary>
    Private Sub BTN_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_ADD.Click
        EP.Clear()
        Dim moq As Integer
        If m_col < 0 Then
            EP.SetError(TBX_Colonne, "Please click a cell of the column")
        ElseIf m_col = m_obj.PNColIndex Then
            EP.SetError(TBX_Colonne, "Price columns cannot be the PN's column")
        ElseIf m_obj.ColPrices.Any(Function(c) c.ColumnName = TBX_Colonne.Text) Then
            EP.SetError(TBX_Colonne, "This column is already in the list")
        ElseIf Not Integer.TryParse(TBX_MOQ.Text, moq) OrElse moq <= 0 Then
            EP.SetError(TBX_MOQ, "The minimum qty must be a numeric value greater than 0")
        ElseIf m_obj.ColPrices.Any(Function(c) c.MinValue = moq) Then
            EP.SetError(TBX_MOQ, "This minimum qty is already in the list")
        Else
            m_obj.ColPrices.Add(New CColPrice(TBX_Colonne.Text, moq))
            ' Only the quantity box is cleared. m_col keeps the last clicked column.
            TBX_MOQ.Text = ""
        End If
    End Sub

    Private Sub BTN_DELETE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_DELETE.Click
        ' Does nothing when the list is empty.
        If m_bindPrices.Current IsNot Nothing Then m_obj.ColPrices.Remove(CType(m_bindPrices.Current, CColPrice))
    End Sub

    ''' <summary>
    ''' Replaces the base check: a clicked cell is not needed here, only at least one added column.
    ''' </summary>
    Public Overrides Function AllowNext() As Boolean
        If Not Applicable Then Return True
        EP.Clear()
        If m_obj.ColPrices.Count = 0 Then
            EP.SetError(BTN_ADD, "The price list must have a price column added to it")
            Return False
        End If
        Return True
    End Function
End Class
