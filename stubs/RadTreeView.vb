' A stand-in for the tree control of the maker's library, which this project does not use: a plain
' WPF TreeView under the XAML namespace that MainWindow.xaml names, with only what the program calls.
Imports System.Windows.Controls
Imports System.Windows.Markup

<Assembly: XmlnsDefinition("http://schemas.telerik.com/2008/xaml/presentation", "TreeViewStandIn")>

Public Class RadTreeView
    Inherits TreeView

    ''' <summary>
    ''' Expands every node at every depth that the tree holds.
    ''' </summary>
    Public Sub ExpandAll()
        ' Makes the top level's containers, should the tree not be laid out yet.
        UpdateLayout()
        For i = 0 To Items.Count - 1
            Dim item = TryCast(ItemContainerGenerator.ContainerFromIndex(i), TreeViewItem)
            If item IsNot Nothing Then item.ExpandSubtree()
        Next
    End Sub
End Class
