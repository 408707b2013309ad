Imports Xunit

Public Class DataTests

    ''' <summary>
    ''' The names of the properties that the team notifies while the change is made.
    ''' </summary>
    Private Shared Function Notified(team As Team, change As Action(Of Team)) As List(Of String)
        Dim names As New List(Of String)
        ' The handler is added before the change runs and collects every property name raised
        ' during it, so the returned list also shows repeats or extra names.
        AddHandler team.PropertyChanged, Sub(sender, e) names.Add(e.PropertyName)
        change(team)
        Return names
    End Function

    <Fact>
    Public Sub CheckingATeamNotifiesIsCheckedOnlyWhenTheCheckChanges()
        Dim team As New Team("Team 1", False)
        Assert.Equal({"IsChecked"}, Notified(team, Sub(t) t.IsChecked = True))
        Assert.True(team.IsChecked)
        ' Setting the same value a second time must raise nothing at all.
        Assert.Empty(Notified(team, Sub(t) t.IsChecked = True))
    End Sub

    <Fact>
    Public Sub RenamingATeamNotifiesNameOnlyWhenTheNameChanges()
        Dim team As New Team("Team 1", False)
        Assert.Equal({"Name"}, Notified(team, Sub(t) t.Name = "Team 2"))
        Assert.Equal("Team 2", team.Name)
        Assert.Empty(Notified(team, Sub(t) t.Name = "Team 2"))
        ' A team built with Nothing for its name and then given an empty name must raise nothing,
        ' so the test expects Nothing and an empty string to count as the same name.
        Assert.Empty(Notified(New Team(Nothing, False), Sub(t) t.Name = ""))
    End Sub

    <Fact>
    Public Sub TheProgramsLeaguesHoldDivisionsThatHoldCheckedAndUncheckedTeams()
        Dim leagues = LeagueData.Create()
        Assert.NotEmpty(leagues)
        Assert.All(leagues, Sub(league) Assert.NotEmpty(league.Divisions))
        ' These queries are lazy, but each one walks the single leagues list built above.
        Dim divisions = leagues.SelectMany(Function(league) league.Divisions)
        Assert.All(divisions, Sub(division) Assert.NotEmpty(division.Teams))
        Dim teams = divisions.SelectMany(Function(division) division.Teams)
        Assert.Contains(teams, Function(team) team.IsChecked)
        ' Both a checked team and an unchecked team must appear somewhere in the data.
        Assert.Contains(teams, Function(team) Not team.IsChecked)
    End Sub
End Class
