Partial Class POSHScroll
    Inherits POSBaseScroll

    Friend WithEvents btnMoveUp As Dramelio.POS.UI.POSButton
    Friend WithEvents btnMoveDown As Dramelio.POS.UI.POSButton

End Class
