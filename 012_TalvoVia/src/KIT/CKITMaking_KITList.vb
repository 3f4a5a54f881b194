' Bindable, serializable list of CKITMaking_KIT entries that adds nothing to BindingList.
Namespace KIT
<Serializable()> _
Public Class CKITMaking_KITList
    Inherits System.ComponentModel.BindingList(Of CKITMaking_KIT)


End Class
End Namespace
