<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Eén test per taak van het spel, daarna de regels en foutmeldingen waarop die taken steunen.
''' </summary>
Public Class FlecksTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a fresh instance of this class for every test, so each test gets its own form,
    ''' and Dispose closes it afterwards. The assembly attribute stops parallel runs because the
    ''' tests read pixels from the shared screen.
    ''' </summary>
    ReadOnly spel As New Spel()
    ''' <summary>
    ''' Colours are kept as ARGB integers because Pixel returns Color.ToArgb of the screen point.
    ''' Achtergrond is the window background, so it marks an empty field or a used-up starting
    ''' stone.
    ''' </summary>
    ReadOnly Oranje As Integer = Color.FromArgb(231, 66, 21).ToArgb()
    ReadOnly Turquoise As Integer = Color.FromArgb(1, 113, 124).ToArgb()
    ReadOnly Achtergrond As Integer = Color.FromArgb(240, 240, 240).ToArgb()

    Public Sub Dispose() Implements IDisposable.Dispose
        spel.Dispose()
    End Sub

    ''' <summary>
    ''' Bord 5 na de opening: oranje op (5,1) en (5,2), turquoise op (5,5) en (9,9); oranje is aan zet.
    ''' </summary>
    Private Sub Opening5()
        ' Klik takes pairs of (row, column), and the players alternate: orange (5,1), turquoise
        ' (5,5), orange (5,2), turquoise (9,9). The size must be chosen before NewGame, and on
        ' board 5 these four stones end the opening.
        spel.Kies("Grootte5")
        spel.Kies("NewGame")
        spel.Klik(5, 1, 5, 5, 5, 2, 9, 9)
    End Sub

    <Fact>
    Public Sub Start_OpentGecentreerdVensterMetMenus()
        ' The expected location is the centred window: on a 1920×1080 screen it is (CInt(514),
        ' CInt(151.5)) = (514, 152), because CInt rounds halves to even.
        Dim scherm = Screen.PrimaryScreen.Bounds
        Assert.Equal(New Size(892, 777), spel.Venster.Size)
        Assert.Equal(New Point(CInt((scherm.Width - 892) / 2), CInt((scherm.Height - 777) / 2)), spel.Venster.Location)
        For Each naam In {"NewGame", "Quit", "Grootte5", "Grootte9", "BlackAndWhite", "VoorbeeldenToolStripMenuItem"}
            Assert.False(spel.Menu(naam).Checked, naam)
        Next
        Assert.True(spel.Menu("OrangeAndTurquoise").Checked)
        Assert.True(spel.Menu("Grootte7").Checked)
        Assert.Equal("&Board size", spel.Menu("BoardSize").Text)
    End Sub

    <Fact>
    Public Sub Nieuw_TekentBordRandenEnStartstenen()
        spel.Kies("NewGame")
        ' The side panel shows orange starting stones at x 66 and turquoise ones at x 96. On board
        ' 7 they run from y 544 down to 634, so (66,664) lies below the last stone.
        Assert.Equal(Turquoise, spel.Pixel(340, 98))
        Assert.Equal(Oranje, spel.Pixel(540, 98))
        Assert.Equal(Oranje, spel.Pixel(66, 634))
        Assert.Equal(Turquoise, spel.Pixel(96, 634))
        Assert.Equal(Achtergrond, spel.Pixel(66, 664))
        ' AanZet 1 means orange, matching the value 1 that Bord stores for an orange stone.
        Assert.Equal(1, spel.Veld("AanZet"))
    End Sub

    <Fact>
    Public Sub Opening_StartstenenOmBeurtTotHetPaneelLeegIs()
        spel.Kies("NewGame")
        ' Bord holds 0 for empty, 1 for orange and 2 for turquoise. Placing a stone clears the
        ' topmost panel stone, at y 544.
        spel.Klik(1, 1)
        Assert.Equal(1, spel.Bord(1, 1))
        Assert.Equal(Achtergrond, spel.Pixel(66, 544))
        Assert.Equal(Turquoise, spel.Pixel(96, 544))
        ' Seven more clicks make four stones per player. This empties the panel and switches fase
        ' to 1, the placing phase.
        spel.Klik(5, 5, 3, 3, 6, 6, 3, 4, 6, 7, 3, 5, 6, 8)
        Assert.Equal(Achtergrond, spel.Pixel(96, 634))
        Assert.Equal(2, spel.Bord(6, 8))
        Assert.Equal(1, spel.Veld("fase"))
        Assert.Empty(spel.Berichten)
    End Sub

    <Fact>
    Public Sub Opening_AlleenDeEersteSteenVanDeBeginnerAanDeRand()
        spel.Kies("NewGame")
        ' (3,3) is refused because orange's first stone must be on the edge, so orange is still to
        ' move. Turquoise's click on (1,1) then fails as occupied, but (5,5) away from the edge is
        ' accepted.
        spel.Klik(3, 3, 1, 1, 1, 1, 5, 5)
        Assert.Equal({"Illegal move. First stone must be put on the edge of the board.", "Illegal move. Field is not empty."}, spel.Berichten)
        Assert.Equal(0, spel.Bord(3, 3))
        Assert.Equal(2, spel.Bord(5, 5))
    End Sub

    <Fact>
    Public Sub Plaatsen_SteenNaastEigenSteen()
        Opening5()
        ' After a placement, fase 2 waits for a row to shift, and the turn stays with the same
        ' player.
        spel.Klik(5, 3)
        Assert.Equal(1, spel.Bord(5, 3))
        Assert.Equal(2, spel.Veld("fase"))
        Assert.Empty(spel.Berichten)
    End Sub

    <Fact>
    Public Sub Plaatsen_WeigertBezetEnLosVeld()
        Opening5()
        ' (9,9) holds turquoise, and (7,7) touches no orange stone. Both are refused and the phase
        ' stays 1.
        spel.Klik(9, 9, 7, 7)
        Assert.Equal({"Illegal move. Field is not empty.", "Illegal move. Field is not adjacent to a orange stone."}, spel.Berichten)
        Assert.Equal(0, spel.Bord(7, 7))
        Assert.Equal(1, spel.Veld("fase"))
    End Sub

    <Fact>
    Public Sub Schuiven_RijSchuiftOpEnBeurtGaatOver()
        Opening5()
        ' (5,1) selects the stone that starts the row, giving fase 3. The target (5,2) pushes
        ' 5,1..5,3 one place on to 5,2..5,4 and passes the turn.
        spel.Klik(5, 3, 5, 1)
        Assert.Equal(3, spel.Veld("fase"))
        spel.Klik(5, 2)
        Assert.Equal({0, 1, 1, 1}, {spel.Bord(5, 1), spel.Bord(5, 2), spel.Bord(5, 3), spel.Bord(5, 4)})
        Assert.Equal(2, spel.Veld("AanZet"))
        Assert.Empty(spel.Berichten)
    End Sub

    <Fact>
    Public Sub Schuiven_IllegaleZettenLatenOpnieuwEenRijKiezen()
        Opening5()
        spel.Klik(5, 3, 9, 9)
        spel.Klik(5, 1, 5, 1)
        spel.Klik(5, 1, 6, 3)
        spel.Klik(5, 1, 5, 5)
        spel.Klik(5, 1, 5, 3)
        spel.Klik(5, 3, 5, 1)
        Assert.Equal({"Illegal move. Field is not orange.",
                      "Illegal move. Stone cannot be moved to itself.",
                      "Illegal move. Fields do not lie in one row.",
                      "Illegal move. Field cannot be reached.",
                      "Illegal move. Stones cannot be moved to occupied fields.",
                      "Illegal move. Stones cannot be moved from the board."}, spel.Berichten)
        Assert.Equal({1, 1, 1, 0}, {spel.Bord(5, 1), spel.Bord(5, 2), spel.Bord(5, 3), spel.Bord(5, 4)})
        Assert.Equal(2, spel.Veld("fase"))
        Assert.Equal(1, spel.Veld("AanZet"))
    End Sub

    <Fact>
    Public Sub Passen_GeeftBeurtEnTekentGekozenRijTerug()
        Opening5()
        spel.Klik(5, 3, 5, 1)
        ' Passing in fase 3 gives up the shift, and the selected stone at (5,1) is repainted in
        ' plain orange.
        spel.Pas()
        Assert.Equal(2, spel.Veld("AanZet"))
        Assert.Equal(1, spel.Veld("fase"))
        Assert.Equal(Oranje, spel.PixelVeld(5, 1))
    End Sub

    <Fact>
    Public Sub Passen_InDeOpeningVervaltDeStartsteen()
        spel.Kies("NewGame")
        ' Passing during the opening discards the player's top starting stone. Eight passes in all
        ' empty the panel and reach fase 1.
        spel.Pas()
        Assert.Equal(2, spel.Veld("AanZet"))
        Assert.Equal(Achtergrond, spel.Pixel(66, 544))
        spel.Pas(7)
        Assert.Equal(1, spel.Veld("fase"))
        Assert.Equal(Achtergrond, spel.Pixel(96, 634))
    End Sub

    <Fact>
    Public Sub Winnen_OranjeDoorPlaatsenEnDaarnaTeltGeenKlikMeer()
        spel.Kies("Grootte5")
        spel.Kies("NewGame")
        ' The loop lets orange place (3..6,3) while Pas(2) skips orange's shift and turquoise's
        ' turn. The win is reported right after the (7,3) placement.
        spel.Klik(1, 3, 9, 9, 2, 3, 9, 8)
        For rij = 3 To 6
            spel.Klik(rij, 3)
            spel.Pas(2)
        Next
        spel.Klik(7, 3)
        Assert.Equal("The player with orange has won.", Assert.Single(spel.Berichten))
        Assert.Equal(-1, spel.Veld("gewonnen"))
        ' Once gewonnen is set, clicks no longer change the board.
        spel.Klik(7, 4)
        Assert.Equal(0, spel.Bord(7, 4))
    End Sub

    <Fact>
    Public Sub Winnen_TurquoiseAanHetEindVanDeBeurt()
        spel.Kies("Grootte5")
        spel.Kies("NewGame")
        spel.Klik(1, 3, 5, 1, 1, 4, 5, 2)
        For Each kolom In {3, 4, 5, 6, 7}
            spel.Pas()
            spel.Klik(5, kolom)
            spel.Pas()
        Next
        spel.Pas()
        spel.Klik(6, 7)
        spel.Pas(2)
        ' Turquoise shifts the row through (6,8) and (6,7) so a stone ends on (6,9). The win
        ' message appears only after the shift completes.
        spel.Klik(6, 8, 6, 7, 6, 8)
        Assert.Equal("The player with turquoise has won.", Assert.Single(spel.Berichten))
        Assert.Equal(2, spel.Bord(6, 9))
        Assert.Equal(2, spel.Veld("AanZet"))
        ' A new game clears the whole board, so (6,7) is empty again after one opening pass.
        spel.Kies("NewGame")
        spel.Pas()
        Assert.Equal(0, spel.Bord(6, 7))
    End Sub

    <Fact>
    Public Sub Grootte5_VerkleintVensterEnOpening()
        spel.Kies("Grootte5")
        Dim scherm = Screen.PrimaryScreen.Bounds
        ' Board 5 uses a 700×615 window, centred the same way as in the start test.
        Assert.Equal(New Rectangle(CInt((scherm.Width - 700) / 2), CInt((scherm.Height - 615) / 2), 700, 615), spel.Venster.Bounds)
        Assert.True(spel.Menu("Grootte5").Checked)
        Assert.False(spel.Menu("Grootte7").Checked)
        spel.Kies("NewGame")
        spel.Klik(1, 1, 9, 9, 2, 2, 9, 8)
        Assert.Equal(1, spel.Veld("fase"))
    End Sub

    <Fact>
    Public Sub Kleuren_ZwartWitKleurtOmEnZetGrootteTerug()
        spel.Kies("Grootte5")
        ' Changing the colour scheme sets the size back to 7 and restores the 892×777 window.
        spel.Kies("BlackAndWhite")
        Assert.Equal(New Size(892, 777), spel.Venster.Size)
        Assert.True(spel.Menu("Grootte7").Checked)
        Assert.False(spel.Menu("OrangeAndTurquoise").Checked)
        spel.Kies("NewGame")
        spel.Klik(1, 1)
        ' Orange is replaced by near-white stones, and the point (20,400) off the board takes a
        ' brown background.
        Assert.Equal(Color.FromArgb(252, 252, 252).ToArgb(), spel.PixelVeld(1, 1))
        Assert.Equal(Color.FromArgb(130, 90, 70).ToArgb(), spel.Pixel(20, 400))
        spel.Pas(7)
        spel.Klik(4, 4)
        Assert.Equal("Illegal move. Field is not adjacent to a white stone.", Assert.Single(spel.Berichten))
        spel.Kies("OrangeAndTurquoise")
        Assert.Equal(Achtergrond, spel.Pixel(20, 400))
        Assert.False(spel.Menu("BlackAndWhite").Checked)
    End Sub

    <Fact>
    Public Sub Over_NoemtProgrammaMakerEnJaar()
        ' The About box is the only dialog opened, so its title and text are the sole captured
        ' entries.
        spel.Kies("AboutToolStripMenuItem")
        Assert.Equal("About Flecks", Assert.Single(spel.Titels))
        Assert.Contains("Pim Voorbeeld", spel.Berichten(0))
        Assert.Contains("2014", spel.Berichten(0))
        Assert.StartsWith("Flecks", spel.Berichten(0))
    End Sub

    <Fact>
    Public Sub Voorbeelden_ZetStellingOpHetBordInHetSpel()
        spel.Kies("NewGame")
        ' The examples are loaded into the running game, so their stones count as occupied fields.
        spel.Kies("VoorbeeldenToolStripMenuItem")
        Assert.Equal(Turquoise, spel.PixelVeld(2, 1))
        Assert.Equal(Oranje, spel.PixelVeld(1, 2))
        spel.Klik(1, 2)
        Assert.Equal("Illegal move. Field is not empty.", Assert.Single(spel.Berichten))
    End Sub

    <Fact>
    Public Sub Stoppen_SluitHetVenster()
        ' Quit is checked only through the window no longer being visible.
        spel.Kies("Quit")
        Assert.False(spel.Venster.Visible)
    End Sub

    <Fact>
    Public Sub Hertekenen_BordBlijftNaEenMelding()
        spel.Kies("NewGame")
        spel.Klik(1, 1)
        Assert.Equal(Oranje, spel.PixelVeld(1, 1))
        Assert.Equal(Turquoise, spel.Pixel(340, 98))
        ' A second click on (1,1) opens a message box over the board. After the box closes, the
        ' board and panel pixels must still be drawn.
        spel.Klik(1, 1)
        Assert.Single(spel.Berichten)
        Assert.Equal(Oranje, spel.PixelVeld(1, 1))
        Assert.Equal(Turquoise, spel.Pixel(340, 98))
    End Sub

End Class
