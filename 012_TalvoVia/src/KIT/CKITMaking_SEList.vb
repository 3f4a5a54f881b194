' Bindable, serializable list of CKITMaking_SE elements that adds nothing to BindingList.
Namespace KIT

<Serializable()> _
Public Class CKITMaking_SEList
    Inherits System.ComponentModel.BindingList(Of CKITMaking_SE)

End Class

End Namespace
