' Turns frm_openTiers into a customer or vendor picker and then opens the chosen document. The
' constructor asks the subclass for the image, title and tiers type and applies them to the form.
' It also hands tiersChange to TBX_CUSTOMER as its callback, so each pick is stored in m_idtiers.
' open() runs the subclass's openDoc between DebutAttente and FinAttente, then closes the dialog.
' The two subclasses differ only in image, localized title key, cache type and the MDI child form
' they open.
Imports SPM.CacheTools

Public MustInherit Class COpenTiersManager
    ''' <summary>
    ''' Stays 0 until TBX_CUSTOMER reports a pick, and open() treats any value of 0 or below as
    ''' "nothing chosen".
    ''' </summary>
    Protected m_idtiers As Integer = 0
    Protected m_frm As frm_openTiers

    Protected MustOverride Function getImage() As Bitmap

    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean
    Protected MustOverride Function getTitle() As String
    Protected MustOverride Function getTypeDeTiers() As TalvoVia.RSCache.typeCacheTiers
    Protected MustOverride Sub openDoc()

    Public Sub New(ByVal frm As frm_openTiers)
        m_frm = frm
        ' getImage, getTitle and getTypeDeTiers run inside the base constructor, before the
        ' derived constructor body, so overrides must not depend on derived state.
        Dim img As Bitmap = getImage()
        m_frm.PictureBox1.Image = img
        Dim pHicon As IntPtr = img.GetHicon()
        Using tmpIcon As System.Drawing.Icon = System.Drawing.Icon.FromHandle(pHicon)
            ' The clone no longer depends on pHicon, which is destroyed just below.
            m_frm.Icon = CType(tmpIcon.Clone(), System.Drawing.Icon)
        End Using
        ' user32 is Windows only: under Mono the call throws and the dialog could not be built.
        If Type.GetType("Mono.Runtime") Is Nothing Then DestroyIcon(pHicon)
        m_frm.Text = getTitle()
        m_frm.TBX_CUSTOMER.TypeDeTiers = getTypeDeTiers()
        m_frm.TBX_CUSTOMER.initControl(AddressOf tiersChange, True, Nothing)
    End Sub

    Public ReadOnly Property IdTiers() As Integer
        Get
            Return m_idtiers
        End Get
    End Property

    Public ReadOnly Property Tiers() As String
        Get
            Return m_frm.TBX_CUSTOMER.Text
        End Get
    End Property

    ''' <summary>
    ''' Registered through initControl in the constructor, so this is the only way m_idtiers
    ''' changes.
    ''' </summary>
    Private Sub tiersChange(ByVal idTiers As Integer)
        m_idtiers = idTiers
    End Sub

    Public Sub open()

        ' For example, with no pick m_idtiers is 0, so this returns and the dialog stays open for
        ' another try.
        If m_idtiers <= 0 Then Return
        DebutAttente()
        openDoc()
        FinAttente(False)
        ' Runs only after openDoc has returned, whether or not the document form was shown.
        m_frm.Close()
    End Sub
End Class

Public Class COpenTiersManager_Cust
    Inherits COpenTiersManager
    Public Sub New(ByVal frm_ As frm_openTiers)
        MyBase.new(frm_)
    End Sub

    Protected Overrides Function getImage() As System.Drawing.Bitmap
        Return My.Resources.salesman_48
    End Function

    Protected Overrides Function getTitle() As String
        Return GetLocalStr("Title_OpenCustomer")
    End Function

    Protected Overrides Function getTypeDeTiers() As TalvoVia.RSCache.typeCacheTiers
        Return TalvoVia.RSCache.typeCacheTiers.customer
    End Function

    Protected Overrides Sub openDoc()
        Dim frm As New FRM_CUSTOMER
        frm.IDTiers = m_idtiers
        frm.MdiParent = m_MDI
        ' The document form is shown only when its open reports success; otherwise it is never
        ' displayed.
        If frm.open Then
            frm.Show()
        End If
    End Sub
End Class


Public Class COpenTiersManager_Vendor
    Inherits COpenTiersManager
    Public Sub New(ByVal frm_ As frm_openTiers)
        MyBase.new(frm_)
    End Sub

    Protected Overrides Function getImage() As System.Drawing.Bitmap
        Return My.Resources.execute_config_48
    End Function

    Protected Overrides Function getTitle() As String
        Return GetLocalStr("Title_OpenVendor")
    End Function

    Protected Overrides Function getTypeDeTiers() As TalvoVia.RSCache.typeCacheTiers
        Return TalvoVia.RSCache.typeCacheTiers.vendor
    End Function

    Protected Overrides Sub openDoc()
        Dim frm As New FRM_VENDOR
        frm.IDTiers = m_idtiers
        frm.MdiParent = m_MDI
        If frm.open Then
            frm.Show()
        End If
    End Sub
End Class
