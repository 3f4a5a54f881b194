Partial Class FRM_ExcFour
    Inherits CDocMDI

End Class
