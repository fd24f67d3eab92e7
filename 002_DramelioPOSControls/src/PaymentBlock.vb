' Declares a control deriving from POSBaseControl whose class body here declares no members of its
' own.
Imports System.Windows.Forms
Imports Dramelio.API
Imports Dramelio.API.QB
Imports Dramelio.Controls
Imports Dramelio.Data
Imports Dramelio.Order
Imports Dramelio.POS
Imports Dramelio.POS.Forms.Controls
Imports Dramelio.POS.Payment
Imports Dramelio.POS.Tables
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

Public Class PaymentBlock
    Inherits POSBaseControl

End Class
