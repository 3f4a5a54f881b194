' Shows a dialog that changes the price and currency of one line, identified by the id given to
' the constructor. On load, the currency combo box is filled from the general-data web service and
' preselects the default currency. OK parses the typed price and sends it with the chosen currency
' to webPN.ModifyPrice. Web service failures are shown in FRM_Erreur.
Imports System.Web.Services.Protocols
Imports TalvoVia
Imports SPM_Core
Public Class FRM_ModifierPrixPN
    ''' <summary>
    ''' Line id passed to ModifyPrice; it is stored before InitializeComponent runs.
    ''' </summary>
    Private Idlgne As Integer
    Public Sub New(ByVal Idlgne As Integer)

        ' Cet appel est requis par le concepteur.
        Me.Idlgne = Idlgne
        InitializeComponent()

    End Sub

    Private Sub InitComboxCurrency()
        'initialise la combox des devises
        Dim ds As New DataSet

        Try
            ds = webGeneralData.getListe(RSGeneralData.TypeParametre.DEVISE)
            CMB_Currency.DisplayMember = "LIBELLE"
            CMB_Currency.ValueMember = "IDDEVISE"

            ' The default currency is selected only after DataSource is bound, because
            ' SelectedValue can only match an item that is already loaded.
            CMB_Currency.DataSource = ds.Tables(0)

            CMB_Currency.SelectedValue = GetIDDeviseDefaut()

        Catch excep As SoapException
            Dim frm As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), excep.Message & vbCr & excep.StackTrace, ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)

            frm.ShowDialog()
            frm.Dispose()
        End Try

    End Sub


    Private Sub ModifierPrixPN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitComboxCurrency()
        TBX_Newprice.Select()
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Dim Newprice As Decimal
        Dim IdDevise As Integer
        ' SelectedValue is an Object and is converted implicitly to Integer here.
        IdDevise = CMB_Currency.SelectedValue
        Try
            ' CDec parses with the current culture; text that is not numeric raises
            ' InvalidCastException.
            Newprice = CDec(TBX_Newprice.Text)
        Catch excep As InvalidCastException
            ' Keeps the dialog open so the user can correct the price.
            Me.DialogResult = Windows.Forms.DialogResult.None
            TBX_Newprice.SelectAll()
            TBX_Newprice.Select()
            Return
        End Try
       
        Try
            webPN.ModifyPrice(Me.Idlgne, Newprice, IdDevise)
        Catch excep As SoapException
            Dim frm As New FRM_Erreur("Erreur : échec de l'opération modification du prix", _
                                      excep.Message & vbCr & excep.StackTrace, _
                                      "Price Modification ", _
                                      FRM_Erreur.MessageErreurIcone.Error)
            frm.ShowDialog()
            frm.Dispose()
            ' Setting Abort closes the modal dialog with a result that differs from OK when the
            ' update fails.
            Me.DialogResult = Windows.Forms.DialogResult.Abort

        End Try

    End Sub

End Class
