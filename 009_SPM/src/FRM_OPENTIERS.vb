''' <summary>
''' Dialog for picking a customer or vendor, where the mode selects the COpenTiersManager subclass
''' that sets its image, title and search control. On OK, it either lets the manager open the picked
''' document, or, when built with OpenTiers False, just returns DialogResult.OK so the caller reads
''' IdTiers and Tiers.
''' </summary>
Public Class frm_openTiers
    '--------------------------------------------------------------------------------------------
    '   Init
    '--------------------------------------------------------------------------------------------
    Private m_man As COpenTiersManager
    Private m_openTiers As Boolean

    Public Enum eSearchMode
        customer
        vendor
    End Enum


    Public Sub New(ByVal mode As eSearchMode, Optional ByVal OpenTiers As Boolean = True)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        m_openTiers = OpenTiers

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Select Case mode
            Case eSearchMode.customer
                ' This must come after InitializeComponent, because the manager's constructor
                ' writes to PictureBox1, TBX_CUSTOMER and the form icon.
                m_man = New COpenTiersManager_Cust(Me)
            Case eSearchMode.vendor
                m_man = New COpenTiersManager_Vendor(Me)
            Case Else
                ' Reached only for a value outside the enum, such as an integer 2 cast to
                ' eSearchMode.
                Throw New Exception
        End Select
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If m_openTiers Then
            ' If nothing has been picked, open returns without closing, so the dialog remains
            ' visible.
            m_man.open()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
      
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub frm_openTiers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public ReadOnly Property IdTiers() As Integer
        Get
            ' Mirrors the id the manager received from TBX_CUSTOMER's callback.
            Return m_man.IdTiers
        End Get
    End Property

    Public ReadOnly Property Tiers() As String
        Get
            Return TBX_CUSTOMER.Text
        End Get
    End Property
End Class
