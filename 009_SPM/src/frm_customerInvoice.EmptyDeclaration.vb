Imports SPM.Invoices
Imports SPM.Windows.Forms
Imports SPM.InvoiceSchedules

Partial Public Class frm_customerInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

End Class
