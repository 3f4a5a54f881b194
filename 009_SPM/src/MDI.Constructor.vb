Partial Public Class MDI
    Inherits System.Windows.Forms.Form
    Implements IDocManager


    ''' <summary>
    ''' Runs the designer setup, then copies the product and company names into shared fields on
    ''' SPM_Core.Module1 so that code outside this form can read them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '  Add any initialization after the InitializeComponent() call

        InitializeComponent()

        'Code added on November 20, 2006
        SPM_Core.Module1.ProductName = Application.ProductName
        ' Application.CompanyName and Application.ProductName come from the entry assembly's
        ' attributes, so both values change only when those attributes do.
        SPM_Core.Module1.CompanyName = Application.CompanyName
        'End of Code added on November 20, 2006

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finalizer path, where other managed objects may already be
        ' finalized, so components is released only on an explicit Dispose.
        If disposing Then
            ' components stays Nothing when the designer created no components, so it is checked
            ' before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Called on both paths so the base form always releases its window handle.
        MyBase.Dispose(disposing)
    End Sub

End Class
