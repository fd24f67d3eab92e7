' Declares a TabPage subclass that adds no members of its own.
Imports System.Windows.Forms
Public Class GaTabPage
    Inherits TabPage
End Class
