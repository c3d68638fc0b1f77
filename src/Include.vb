''' <summary>
''' Holds res, the MsgBoxResult FrmMain's button handlers set before closing.
''' </summary>
Public Module Include
    Public res As MsgBoxResult
End Module
