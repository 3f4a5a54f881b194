Partial Public Class MDI
    Inherits System.Windows.Forms.Form
    Implements IDocManager


End Class
