Partial Class PanelButtonBase
    Inherits System.Windows.Forms.Button

End Class
