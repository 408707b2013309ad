' Builds an in-memory tree of leagues, divisions and teams for the main window to bind to.
' LeagueData.Create assembles the whole tree top-down. League and Division each start with an
' empty list that Create fills. Team raises PropertyChanged only when Name or IsChecked actually
' changes value, so bound controls pick up edits without redundant notifications.
Imports System.Windows
Imports System.ComponentModel

Public Class Division
    Public Sub New(ByVal name As String)
        Me.Name = name
        Me.Teams = New List(Of Team)
    End Sub

    Public Property Name() As String
    Public Property Teams() As List(Of Team)
End Class


Public Class League

    Public Sub New(ByVal name As String)
        Me.Name = name
        Me.Divisions = New List(Of Division)
    End Sub

    Public Property Name As String
    Public Property Divisions() As List(Of Division)
End Class

Public Class Team
    Implements System.ComponentModel.INotifyPropertyChanged
    Dim _name As String
    Dim check As Boolean

    Public Sub New(ByVal name As String, isChecked As Boolean)
        Me.Name = name
        Me.IsChecked = isChecked

    End Sub
    Property Name() As String
        Get
            Return Me._name
        End Get
        Set(ByVal value As String)
            ' Comparing first means assigning the current name again raises no event.
            If value <> _name Then
                _name = value
                NotifyPropertyChanged("Name")
            End If
        End Set
    End Property
    Property IsChecked() As Boolean
        Get
            Return check
        End Get
        Set(ByVal value As Boolean)
            ' The field starts False, so a team constructed unchecked raises nothing here, while a
            ' checked one raises an event before any handler can be attached.
            If value <> check Then
                check = value
                NotifyPropertyChanged("IsChecked")
            End If
        End Set
    End Property


    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))

    End Sub

End Class

Public Class LeagueData
    ''' <summary>
    ''' The leagues that the window shows: two leagues of two divisions, each with three teams,
    ''' the odd-numbered teams created checked.
    ''' </summary>
    Public Shared Function Create() As List(Of League)
        Dim leagues As New List(Of League)
        ' Declared outside every loop, so numbering runs on across divisions and leagues: League
        ' A's second division holds Teams 4 to 6, and League B ends at Team 12.
        Dim teamNumber As Integer = 0
        For Each leagueName In {"League A", "League B"}
            Dim league As New League(leagueName)
            For Each divisionName In {"Division A", "Division B"}
                Dim division As New Division(divisionName)
                For i = 1 To 3
                    teamNumber += 1
                    ' Team 4 gives 4 Mod 2 = 0 and starts unchecked, while Team 5 starts checked.
                    division.Teams.Add(New Team("Team " & teamNumber, teamNumber Mod 2 = 1))
                Next
                league.Divisions.Add(division)
            Next
            leagues.Add(league)
        Next
        Return leagues
    End Function
End Class
