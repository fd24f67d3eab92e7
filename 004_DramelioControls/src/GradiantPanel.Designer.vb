<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GradiantPanel
    Inherits System.Windows.Forms.Panel


    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Private components As System.ComponentModel.IContainer

End Class
