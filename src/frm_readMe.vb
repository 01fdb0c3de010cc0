''' <summary>
''' Help window that the main form's bt_readMe button opens.
''' </summary>
Public Class frm_readMe

End Class
