''' <summary>
''' Pairs a lookup from text to a local string with a reverse lookup from translated text.
''' </summary>
Public Interface ITextTranslator
    Function getLocalStr(ByVal toTranslate As String) As String
    Function TraductBack(ByVal traducted As String) As String
End Interface
