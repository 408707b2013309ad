' Shows the league tree: the constructor binds the window to freshly built league data, and the
' tree expands fully once loaded.
Imports System.Windows
Imports System.Windows.Controls

Partial Public Class MainWindow

    Public Sub New()
        InitializeComponent()
        Me.DataContext = LeagueData.Create()

    End Sub
  

    Private Sub treeView_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        treeView.ExpandAll()
    End Sub


    Private Sub CheckBox_Checked(sender As System.Object, e As System.Windows.RoutedEventArgs)
    End Sub
End Class
