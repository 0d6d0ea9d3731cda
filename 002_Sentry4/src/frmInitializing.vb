''' <summary>
''' An empty form, with no code of its own beyond inheriting Form.
''' </summary>
Friend Class frmInitializing
    Inherits System.Windows.Forms.Form

End Class
