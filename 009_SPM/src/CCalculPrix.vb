Imports TalvoVia
Imports System.ComponentModel


''' <summary>
''' Keeps the purchase price, sale price, margin and totals of one line in step. A new margin
''' derives the sale price, and a new price derives the margin. A new margin or sale price also
''' refreshes the pre-tax and tax-included totals through calculTotaux. Nothing is recomputed while
''' loading is flagged or no client id is set, so callers set the inputs and then clear the loading
''' flag. An attached fee manager shares the converter and adds its fees to the pre-tax total.
''' </summary>
Public Class CCalculPrix
    Implements INotifyPropertyChanged

    Public Event PrixVenteChanged(ByVal value As Decimal)

    Private m_idTva As Integer
    Private m_idDeviseA As Integer
    Private m_idDeviseV As Integer
    Private m_prixA As Decimal
    Private m_prixV As Decimal
    Private m_qty As Decimal
    Private m_marge As Decimal
    Private m_idDeviseTotal As Integer
    Private m_exchangeRateDate As Date
    Private m_totalTTC As Decimal
    Private m_totalHT As Decimal
    Private m_tva As Decimal
    Private m_fraisManager As CFraisManager
    Private m_converter As CConversionDevise = New CConversionDevise()
    Private m_chargementEnCours As Boolean = False
    Private m_idClient As Integer = 0

    ''' <summary>
    ''' Gate for every calculation: nothing is recomputed while loading is in progress or while the
    ''' client id is zero or negative.
    ''' </summary>
    Private ReadOnly Property AutoriseCalcul() As Boolean
        Get
            Return Not m_chargementEnCours AndAlso m_idClient > 0
        End Get
    End Property
    ''' <summary>
    ''' Set to True by calculMarge; while it is True, assigning Marge only stores and notifies, so a
    ''' margin written back during calculMarge's notification does not recompute the sale price.
    ''' </summary>
    Private m_bloc As Boolean = False
    ''' <summary>
    ''' Prices and totals are compared at two decimals and the margin at one; a change that rounds
    ''' to the same value is ignored.
    ''' </summary>
    Private Const DECIMAL_PRIX As Integer = 2
    Private Const DECIMAL_MARGE As Integer = 1

    'Get exchange rate + IdDevise Total on fraisManager
    Public Sub setFransManager(ByRef fraisManager As CFraisManager)
        ' The manager receives this instance's converter, current total currency and rate date, so
        ' its fees are expressed like the product total.
        m_fraisManager = fraisManager
        m_fraisManager.Converter = m_converter
        m_fraisManager.IdDeviseTotal = m_idDeviseTotal
        m_fraisManager.ExchangeRateDate = m_exchangeRateDate
    End Sub
    Public WriteOnly Property ExchangeRateDate() As Date
        Set(ByVal value As Date)
            m_exchangeRateDate = value
            If Not m_fraisManager Is Nothing Then
                m_fraisManager.ExchangeRateDate = value
            End If
            calculTotaux()
        End Set
    End Property

    Public WriteOnly Property IdClient() As Integer
        Set(ByVal value As Integer)
            m_idClient = value
            m_converter.SetIdClient(value)
            calculMarge()
            calculTotaux()
        End Set
    End Property


    Public WriteOnly Property IdTVA() As Integer
        Set(ByVal value As Integer)
            m_idTva = value
            calculTotaux()
        End Set
    End Property

    Public WriteOnly Property IdDeviseA() As Integer
        Set(ByVal value As Integer)
            m_idDeviseA = value
            calculMarge()
            calculTotaux()
        End Set
    End Property

    Public WriteOnly Property IdDeviseV() As Integer
        Set(ByVal value As Integer)
            m_idDeviseV = value
            calculMarge()
            calculTotaux()
        End Set
    End Property

    Public Property PrixA() As Decimal
        Get
            Return m_prixA
        End Get
        Set(ByVal value As Decimal)
            ' Example: 10.004 over a stored 10.00 rounds equal and changes nothing; the purchase
            ' price alters only the margin, not the totals.
            If Decimal.Round(m_prixA, DECIMAL_PRIX) = Decimal.Round(value, DECIMAL_PRIX) Then
                Exit Property
            End If
            m_prixA = Decimal.Round(value, DECIMAL_PRIX)
            calculMarge()
            onPropertyChanged("PrixA")
        End Set
    End Property
    Public Property PrixV() As Decimal
        Get
            Return m_prixV
        End Get
        Set(ByVal value As Decimal)
            If Decimal.Round(m_prixV, DECIMAL_PRIX) = Decimal.Round(value, DECIMAL_PRIX) Then : Exit Property : End If
            m_prixV = Decimal.Round(value, DECIMAL_PRIX)
            calculMarge()
            calculTotaux()
            onPropertyChanged("PrixV")
        End Set
    End Property
    Public Property Qty() As Decimal
        Get
            Return m_qty
        End Get
        Set(ByVal value As Decimal)
            m_qty = value
            calculTotaux()
        End Set
    End Property
    Public Property Marge() As Decimal
        Get
            Return m_marge
        End Get
        Set(ByVal value As Decimal)
            If Decimal.Round(m_marge, DECIMAL_MARGE) = Decimal.Round(value, DECIMAL_MARGE) Then : Exit Property : End If
            m_marge = Decimal.Round(value, DECIMAL_MARGE)
            If Not m_bloc Then
                calculPrixVente()
                calculTotaux()
            End If
            onPropertyChanged("Marge")
        End Set
    End Property
    Public Property TotalTTC() As Decimal
        Get
            Return m_totalTTC
        End Get
        Set(ByVal value As Decimal)
            If Decimal.Round(m_totalTTC, DECIMAL_PRIX) = Decimal.Round(value, DECIMAL_PRIX) Then : Exit Property : End If
            m_totalTTC = value
            onPropertyChanged("TotalTTC")
        End Set
    End Property
    Public Property TotalHT() As Decimal
        Get
            Return m_totalHT
        End Get
        Set(ByVal value As Decimal)
            If Decimal.Round(m_totalHT, DECIMAL_PRIX) = Decimal.Round(value, DECIMAL_PRIX) Then : Exit Property : End If
            m_totalHT = value
            onPropertyChanged("TotalHT")
        End Set
    End Property
    Public Property IdDeviseTotal() As Integer
        Get
            Return m_idDeviseTotal
        End Get
        Set(ByVal value As Integer)
            m_idDeviseTotal = value
            If Not m_fraisManager Is Nothing Then
                m_fraisManager.IdDeviseTotal = value
            End If
            onPropertyChanged("IdDeviseTotal")
        End Set
    End Property


    Public Property TVA() As Decimal
        Get
            Return m_tva
        End Get
        Set(ByVal value As Decimal)
            m_tva = value
            onPropertyChanged("TVA")
        End Set
    End Property

    Public Sub setChargementEnCours(ByVal chargement As Boolean)
        ' Clearing the flag runs the margin and totals once, catching up on every input set while
        ' loading.
        m_chargementEnCours = chargement
        calculMarge()
        calculTotaux()
    End Sub

    'Calcul du prix de vente en fonction du prix d'achat et de la marge sur facture pour le produit selectionné
    Private Sub calculPrixVente()
        If Not AutoriseCalcul Then : Exit Sub : End If
        Dim Marge As Decimal
        Dim prix As Decimal
        ' Example: a purchase price of 100 and a margin of 25 give 100 * 1.25 = 125 in the
        ' purchase currency, which is then converted to the sale currency; assigning PrixV then
        ' recomputes the margin and totals.
        Marge = m_prixA
        prix = Marge * (1 + (Me.m_marge / 100))
        PrixV = m_converter.ConversionDevise(prix, m_idDeviseA, m_idDeviseV, m_exchangeRateDate, True)
        RaiseEvent PrixVenteChanged(m_prixV)
    End Sub

    'Calcul de la marge pour les produits standards
    Private Sub calculMarge()

        Dim PA_ttc, PV_ttc As Double
        If Not AutoriseCalcul Then : Exit Sub : End If
        m_bloc = True
        ' Without a purchase price or purchase currency there is no base to compare against, so
        ' the margin is reported as zero.
        If m_prixA <= 0 OrElse m_idDeviseA <= 0 Then
            m_marge = 0
            onPropertyChanged("Marge")
        Else
            ' Both prices are brought into the sale currency before comparing. Example: a purchase
            ' price worth 80 and a sale price of 100 give (100 / 80 - 1) * 100 = 25.0.
            PA_ttc = m_converter.ConversionDevise(m_prixA, m_idDeviseA, m_idDeviseV, m_exchangeRateDate, True)
            PV_ttc = m_converter.ConversionDevise(m_prixV, m_idDeviseV, m_idDeviseV, m_exchangeRateDate, True)
            m_marge = (((PV_ttc / PA_ttc) - 1) * 100)
            m_marge = Decimal.Round(m_marge, DECIMAL_MARGE)
            onPropertyChanged("Marge")
            m_bloc = False
        End If
    End Sub

    Public Sub calculTotaux()
        If Not AutoriseCalcul Then : Exit Sub : End If
        ' Pre-tax comes first because the tax-included total is derived from it.
        calcTotalHT()
        calcTotalTTC()
    End Sub

    Private Sub calcTotalHT()
        ' A missing sale currency, or a zero or negative price or quantity, yields a zero pre-tax
        ' total.
        If m_idDeviseV > 0 AndAlso m_prixV > 0 AndAlso m_qty > 0 Then
            ' The field is zeroed without notifying, then built through the property so each
            ' addition notifies when the rounded total moves. Example: fees of 10 plus a converted
            ' price of 20 times 3 units give 70.
            m_totalHT = 0
            'Ajouts des frais 
            If Not m_fraisManager Is Nothing Then
                TotalHT += m_fraisManager.TotalFrais
            End If
            'Ajout du montant du produit.
            TotalHT += m_converter.ConversionDevise(m_prixV, m_idDeviseV, m_idDeviseTotal, m_exchangeRateDate, False) * m_qty
        Else
            m_totalHT = 0
        End If
    End Sub

    Private Sub calcTotalTTC()
        If m_idTva = 0 Or m_totalHT = 0 Then
            m_totalTTC = 0
            Exit Sub
        End If
        ' The VAT rate is the numeric label of the chosen VAT entry. Example: 70 with a label of
        ' 20 gives 84, and the VAT amount is 84 - 70 = 14.
        TotalTTC = TotalHT * (1 + CDbl(DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.TVA, m_idTva)) / 100)
        TVA = TotalTTC - TotalHT
    End Sub

    Private Sub onPropertyChanged(ByVal propName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propName))
    End Sub


    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

End Class
