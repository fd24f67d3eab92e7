''' <summary>
''' Keeps a HowverPanel's labels in two places at once: in this list and in the panel's Controls
''' collection. Add and Insert set the label's myParent, add it to the panel's controls, store it
''' here, then call the panel's ReBuild. Remove takes the label out of both and rebuilds. The index
''' given to RemoveAt selects from the panel's Controls, not from this list, and the label found
''' there is then removed from the list. The Object overloads cast their argument and delegate.
''' </summary>
Public Class HowverPanelLabels
    Inherits System.Collections.Generic.List(Of HowverPanelLabel)

    Private myParent As HowverPanel

    Public Sub New(ByVal Parent As HowverPanel)
        myParent = Parent
    End Sub

    Public Overloads Function Add(ByVal lbl As HowverPanelLabel) As Object
        lbl.myParent = myParent
        myParent.Controls.Add(lbl)
        MyBase.Add(lbl)
        myParent.ReBuild()
        Return Me.Count - 1
    End Function

    Public Overloads Function Add(ByVal lbl As Object) As Integer
        Dim label As HowverPanelLabel = CType(lbl, HowverPanelLabel)
        ' The other overload returns the new label's index in this list.
        Return CInt(Add(label))
    End Function

    Public Overloads Sub Insert(ByVal index As Integer, ByVal lbl As Object)
        Dim label As HowverPanelLabel = CType(lbl, HowverPanelLabel)
        label.myParent = myParent
        myParent.Controls.Add(label)
        ' Like Add, Insert records the label in this list and then calls ReBuild.
        MyBase.Insert(index, label)
        myParent.ReBuild()
    End Sub

    Public Overloads Sub Remove(ByVal lbl As Object)
        Dim label As HowverPanelLabel = CType(lbl, HowverPanelLabel)
        myParent.Controls.Remove(label)
        MyBase.Remove(label)
        myParent.ReBuild()
    End Sub

    Public Overloads Sub RemoveAt(ByVal Index As Integer)
        Dim label As HowverPanelLabel = TryCast(myParent.Controls(Index), HowverPanelLabel)
        myParent.Controls.RemoveAt(Index)
        MyBase.Remove(label)
        myParent.ReBuild()
    End Sub
End Class
