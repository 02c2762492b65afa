' Each test drives a shown Form1 as a user would, in a fresh working directory for listecoord.txt.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new test class instance for every test, so each test gets its own Form1 and
    ''' its own working directory from the constructor.
    ''' </summary>
    Private ReadOnly f As New Form1()

    Public Sub New()
        ' Relative file names resolve against the current directory, so a random, newly created
        ' temp folder gives each test an empty coordinate file.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' The form must be shown: a WinForms control reports Visible as False while its parent
        ' form is hidden, which the leprog and fois checks rely on.
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
    End Sub

    ''' <summary>
    ''' All three amount boxes are filled before clicking, because OK stays disabled until every box
    ''' holds a number.
    ''' </summary>
    Private Sub Calculate(ByVal amount As String)
        f.metal.Text = amount
        f.cristal.Text = amount
        f.deut.Text = amount
        f.calcul.PerformClick()
    End Sub

    Private Sub Read(ByVal report As String)
        f.Rich.Text = report
        f.cherch.PerformClick()
    End Sub

    ''' <summary>
    ''' The bracketed coordinate in the header line is the value expected in coord; the amounts
    ''' follow their labels after tab characters.
    ''' </summary>
    Private Const Report As String = "Matières premières sur Planète [1:234:5] le 12-16 05:09:36" & vbLf & "Métal:" & vbTab & "12345" & vbTab & "Cristal:" & vbTab & "6789" & vbLf & "Deutérium:" & vbTab & "1000" & vbTab & "Énergie:" & vbTab & "500"

    <Fact>
    Public Sub StartSelectsThreeWavesAndHeavyTransports()
        Assert.Equal("3", f.nbraid.Text)
        Assert.Equal("Transports lourds", f.typtrans.Text)
        Assert.False(f.calcul.Enabled)
    End Sub

    <Fact>
    Public Sub ThreeWavesTakeHalfThenQuarterThenEighth()
        ' Each wave takes half of what is left: 100000 gives 50000, 25000 and 12500, so the total
        ' is 87500 and 12500 remains; 150000 resources need 6 ships, 75000 need 3 and 37500 need
        ' 2.
        Calculate("100000")
        Assert.Equal("vague 1 : 50000 Metal 50000 Cristal 50000 Deuterium, il faut donc au minimum 6 Transports lourds.", f.vague1.Text)
        Assert.EndsWith(" 3 Transports lourds.", f.vague2.Text)
        Assert.EndsWith(" 2 Transports lourds.", f.vague3.Text)
        Assert.Equal("Recolte totale : 87500 Metal, 87500 Cristal, 87500 Deuterium. Il reste 12500 M, 12500 C, 12500 D.", f.vague4.Text)
    End Sub

    <Fact>
    Public Sub FewerWavesClearOldLinesAndLeaveTheRest()
        Calculate("100000")
        ' Changing the wave count clears the old result lines at once, before OK is clicked again.
        f.nbraid.SelectedIndex = 0
        Assert.Equal("", f.vague1.Text & f.vague2.Text & f.vague3.Text & f.vague4.Text)
        f.metal.Text = "1001"
        f.cristal.Text = "2001"
        f.deut.Text = "3001"
        f.calcul.PerformClick()
        Assert.Equal("", f.vague2.Text & f.vague3.Text)
        ' Halving rounds down, so 1001 gives 500 and leaves 501; the total line is filled even
        ' with a single wave.
        Assert.Equal("Recolte totale : 500 Metal, 1000 Cristal, 1500 Deuterium. Il reste 501 M, 1001 C, 1501 D.", f.vague4.Text)
        f.nbraid.SelectedIndex = 1
        f.calcul.PerformClick()
        ' The second wave takes half of the 501 left, rounded down to 250, which leaves 251.
        Assert.Equal("vague 2 : 250 Metal 500 Cristal 750 Deuterium, il faut donc au minimum 1 Transports lourds.", f.vague2.Text)
        Assert.Equal("Recolte totale : 750 Metal, 1500 Cristal, 2250 Deuterium. Il reste 251 M, 501 C, 751 D.", f.vague4.Text)
    End Sub

    <Fact>
    Public Sub ShipTypeAndBattleShipsChangeTheShipCounts()
        f.typtrans.SelectedItem = "Recycleurs"
        Calculate("100000")
        Assert.EndsWith(" 8 Recycleurs.", f.vague1.Text)
        f.typtrans.SelectedItem = "Transports légers"
        f.calcul.PerformClick()
        Assert.EndsWith(" 30 Transports légers.", f.vague1.Text)
        f.typtrans.SelectedItem = "Transports lourds"
        f.nbvb.Text = "50"
        f.calcul.PerformClick()
        Assert.EndsWith(" 3 Transports lourds.", f.vague1.Text)
        ' With 50 battleships the third wave's count stops at 0 and does not go negative.
        Assert.EndsWith(" 0 Transports lourds.", f.vague3.Text)
    End Sub

    <Fact>
    Public Sub LireFillsTheAmountsAndCountsTheCoordinate()
        Read(Report)
        Assert.Equal({"12345", "6789", "1000"}, {f.metal.Text, f.cristal.Text, f.deut.Text})
        Assert.Equal("1:234:5", f.coord.Text)
        Assert.Equal("1", f.count.Text)
        Assert.True(f.leprog.Visible)
        ' Reading the same report again raises the count to 2, so the count tracks how often this
        ' coordinate has been read.
        f.cherch.PerformClick()
        Assert.Equal("2", f.count.Text)
        ' A report without the bracketed header still fills the amounts, but leprog is hidden.
        Read("Métal:" & vbTab & "1" & vbTab & "Cristal:" & vbTab & "2" & vbLf & "Deutérium:" & vbTab & "3")
        Assert.False(f.leprog.Visible)
        Assert.Equal("3", f.deut.Text)
    End Sub

    <Fact>
    Public Sub EffacerClearsTheReport()
        Read(Report)
        f.vid.PerformClick()
        Assert.Equal("", f.Rich.Text & f.coord.Text & f.count.Text)
        Assert.False(f.leprog.Visible Or f.fois.Visible)
    End Sub

    <Fact>
    Public Sub ViderLaBaseRestartsTheCount()
        Read(Report)
        f.purge.PerformClick()
        ' After purge the same coordinate counts from 1 again.
        f.cherch.PerformClick()
        Assert.Equal("1", f.count.Text)
    End Sub

    <Fact>
    Public Sub OkIsEnabledOnlyWhileAllBoxesHoldNumbers()
        f.metal.Text = "1"
        f.cristal.Text = "1"
        Assert.False(f.calcul.Enabled)
        f.deut.Text = "1"
        Assert.True(f.calcul.Enabled)
        ' Letters open the warning MsgBox; the timer closes it as the user would.
        Dim t As New System.Windows.Forms.Timer() With {.Interval = 100}
        ' The handler stops the timer first, so it fires only once.
        AddHandler t.Tick, Sub()
                               t.Stop()
                               System.Windows.Forms.Application.OpenForms(1).Close()
                           End Sub
        t.Start()
        ' The text change shows the message box inside this assignment, so the call returns only
        ' after the timer has closed it.
        f.cristal.Text = "abc"
        Assert.False(f.calcul.Enabled)
        f.cristal.Text = "1"
        ' An empty battleship box also disables OK.
        f.nbvb.Text = ""
        Assert.False(f.calcul.Enabled)
    End Sub
End Class
