''' <summary>
''' Runs a two-player game on a hexagonal board on one form, drawing everything into a bitmap
''' through Tekenvlak and keeping the position in Bord, indexed by row x and slanted column y.
''' FlecksForm_MouseDown turns a click into board indices and routes it by ZetNr and fase. First
''' each player drops a set number of loose start stones. After that, each turn places a stone next
''' to an own stone (fase 1), picks an own stone as the start of a row (fase 2) and pushes that row
''' (fase 3). After a placement or a push, Evalueer floods from one edge over the mover's stones and
''' sets gewonnen when the opposite edge is reached, which blocks board clicks until InitNieuwSpel
''' runs again. The size and colour menu items only resize, clear or recreate the drawing, so Bord
''' and the turn state are reset by New Game.
''' </summary>
Class FlecksForm

    'Code voor Flecks

    Dim Tekenvlak As Graphics

    'Waarden die coords van de punten aangeven
    Const WindowBasisGrootteX = 220
    ''' <summary>
    ''' The window size grows linearly with zijde: side 7 gives 220+7*96 = 892 by 210+7*81 = 777
    ''' pixels.
    ''' </summary>
    Const WindowBasisGrootteXVerschuiving = 96
    Const WindowBasisGrootteY = 210
    Const WindowBasisGrootteYVerschuiving = 81
    ''' <summary>
    ''' This is the anchor of the turn indicator. The white square sits 40 pixels right of it and 12
    ''' down, the black square 48 down. TekenIndicatorOpScherm's fixed arrow rows 143 and 179 are
    ''' 121+12+10 and 121+48+10.
    ''' </summary>
    Const OorsprongIndicatorX = 36
    Const OorsprongIndicatorY = 121
    Const OorsprongStartStenenY = 230
    Const OorsprongStartStenenYVerschuiving = 42
    ''' <summary>
    ''' Field (x, y) is centred at X = OorsprongBordX + zijde*OorsprongBordXVerschuiving +
    ''' y*VeldBreedte - x*VeldBreedte/2 and Y = OorsprongBordY + x*VeldHoogte. Each row therefore
    ''' starts half a field further left, which gives the hex layout. For side 7, field (1,1) lands
    ''' at (315, 130).
    ''' </summary>
    Const OorsprongBordX = 150
    Const OorsprongBordXVerschuiving = 20
    Const OorsprongBordY = 88

    'Algemene waarden
    Const IndicatorBreedte = 10
    Const IndicatorHoogte = 12
    ''' <summary>
    ''' The row pitch is 42, while TekenZeshoek draws hexagons 56 high (28 above and below the
    ''' centre), so neighbouring rows interlock along their 14-pixel slanted edges.
    ''' </summary>
    Const VeldHoogte = 42
    Const VeldBreedte = 50
    ''' <summary>
    ''' This value is used as the full width and height of the ellipse's bounding box, so a stone is
    ''' 34 pixels across and VulVakje moves the corner back by 17 to centre it.
    ''' </summary>
    Const SteenStraal = 34
    Const StartSteenStraal = 24
    Const StartStenenHoogte = 10
    Const MaxAantalZetten = 150

    ''' <summary>
    ''' These codes are shared by Bord, Evaluatie, AanZet and TekenCirkel. With wit = 1 and zwart =
    ''' 2, 3 - AanZet switches players and KleurNaam(AanZet) names the mover. highlight is only
    ''' drawn and never stored in Bord.
    ''' </summary>
    Const leeg = 0
    Const wit = 1
    Const zwart = 2
    Const highlight = 3

    ''' <summary>
    ''' Board side, 5, 7 or 9. Playable rows run from 1 to 2*zijde-1, and the 0..18 arrays also hold
    ''' the border ring at indices 0 and 2*zijde.
    ''' </summary>
    Dim zijde As Integer
    Dim WindowX, WindowY As Integer

    ''' <summary>
    ''' Indexed by zijde: InitVariabelen gives sides 5, 7 and 9 two, four and six start stones per
    ''' player. KleurNaam is indexed by the colour code 1 or 2.
    ''' </summary>
    Dim AantalStartStenen(9) As Integer, KleurNaam(2) As String

    ''' <summary>
    ''' InitNieuwSpel copies ZwartBegint into ZwartBegonnen. The start-stone and move-counting logic
    ''' compares that against the player to move to tell the opening player from the second.
    ''' </summary>
    Dim ZwartBegint As Boolean
    Dim ZwartBegonnen As Boolean
    ''' <summary>
    ''' Bord holds leeg, wit or zwart per field. Evaluatie marks fields already visited during the
    ''' current flood in Evalueer, so the recursion ends.
    ''' </summary>
    Dim Bord(18, 18) As Integer
    Dim Evaluatie(18, 18) As Integer

    ''' <summary>
    ''' x and y are also Evalueer's loop counters, so they stop holding the clicked field once
    ''' Evalueer runs; every caller here reads them before that point.
    ''' </summary>
    Dim x, y, AanZet, ZetNr As Integer 'AanZet=1 als wit, = 2 als Zwart, ZetNr = het nummer van de losse steen die neergezet moet worden als het spel nog in de beginfase is.

    Dim fase As Integer 'Fasen: 1 = het neerzetten van een steen, 2 = het kiezen van de rij die verschoven wordt, 3 = het verschuiven van die rij

    Dim StartRijX, StartRijY As Integer
    Dim FoutTekst As String
    ''' <summary>
    ''' These are the results LegaleZet leaves for BeweegRij. afstand is the push length, dx and dy
    ''' are the unit step (each -1, 0 or 1), and RijLengte is the count of consecutive own stones
    ''' from the start. gewonnen is 0 or -1 (True), set by the flood fills.
    ''' </summary>
    Dim afstand, dx, dy, RijLengte, gewonnen As Integer

    ''' <summary>
    ''' Handles fase 3, after OnthoudStartRij. It first redraws the start stone in the player's
    ''' colour to drop the highlight, then lets LegaleZet measure the push from the start to the
    ''' clicked field.
    ''' </summary>
    Private Sub BeweegRij()
        'Verplaatsing van een hele rij door vooraan aan de rij een steen te duw
        VulVakje(StartRijX, StartRijY, AanZet)
        FoutTekst = ""
        LegaleZet(StartRijX, StartRijY, x, y)
        If FoutTekst = "" Then
            ' A row of RijLengte stones moves afstand fields: the first afstand fields behind it
            ' are emptied and as many fields past its head are filled. Example: start (3,3), own
            ' stones on (3,4) and (3,5), click (3,5). Then dy=1, afstand 2 and RijLengte 3, so
            ' (3,3) and (3,4) clear and (3,6) and (3,7) fill, leaving stones on (3,5) to (3,7).
            For i = 0 To afstand - 1
                VulVakje(StartRijX + i * dx, StartRijY + i * dy, leeg)
                VulVakje(StartRijX + (RijLengte + i) * dx, StartRijY + (RijLengte + i) * dy, AanZet)
            Next
            ' Only a legal push ends the turn.
            VolgendeZet()
        Else
            FoutMsgBox(FoutTekst)
            ' After a rejected push, including a click on the start field itself, the player
            ' chooses a new row start.
            fase = 2
        End If
    End Sub

    ''' <summary>
    ''' Draws the coloured border first, then the outline of every field that InBord accepts,
    ''' scanning the square of indices 1 to 2*zijde-1.
    ''' </summary>
    Private Sub BordNaarScherm()
        Dim a, b As Integer
        TekenRand()
        For a = 1 To zijde * 2 - 1
            For b = 1 To zijde * 2 - 1
                If InBord(a, b) Then
                    TekenZeshoek(a, b, PenLijnen)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns -1 or 0 rather than a Boolean, so it combines with And and can be tested with If.
    ''' Row x runs from 1 to 2*zijde-1. In the upper half, row x has y from 1 to zijde+x-1; in the
    ''' lower half, y runs from x-zijde+1 to 2*zijde-1. For side 7, row 1 holds y 1..7, row 7 holds
    ''' 1..13 and row 13 holds 7..13.
    ''' </summary>
    Private Function InBord(x As Integer, y As Integer) As Integer
        'In het bord wordt -1, en buiten het bord wordt 0
        InBord = -1
        If x < 1 Then
            'links
            InBord = 0
        ElseIf x < zijde Then
            'links-boven
            If y < 1 Or y >= zijde + x Then
                InBord = 0
            End If
        ElseIf x < zijde * 2 Then
            If y < (x - zijde) + 1 Or y >= zijde * 2 Then
                InBord = 0
            End If
        Else
            InBord = 0
        End If
    End Function

    ''' <summary>
    ''' Outlines the hexagon around the centre of field (x, y). Its vertical sides lie half a field
    ''' width left and right, between MidB and MidO, and its slanted edges rise 14 pixels to the top
    ''' and bottom points.
    ''' </summary>
    Private Sub TekenZeshoek(x As Integer, y As Integer, kleur As Pen)
        Dim beginx, beginy As Integer
        beginy = OorsprongBordY + x * VeldHoogte
        beginx = OorsprongBordX + zijde * OorsprongBordXVerschuiving + y * VeldBreedte - x * (VeldBreedte / 2)
        Dim links, Midden, rechts, hoog, MidB, MidO, laag As Integer
        links = beginx - VeldBreedte \ 2
        Midden = beginx
        rechts = beginx + VeldBreedte \ 2
        hoog = beginy - VeldHoogte \ 2 - 7
        MidB = beginy - VeldHoogte \ 2 + 7
        MidO = beginy + VeldHoogte \ 2 - 7
        laag = beginy + VeldHoogte \ 2 + 7
        Tekenvlak.DrawLine(kleur, links, MidB, links, MidO)
        Tekenvlak.DrawLine(kleur, rechts, MidB, rechts, MidO)
        Tekenvlak.DrawLine(kleur, links, MidB, Midden, hoog)
        Tekenvlak.DrawLine(kleur, Midden, hoog, rechts, MidB)
        Tekenvlak.DrawLine(kleur, links, MidO, Midden, laag)
        Tekenvlak.DrawLine(kleur, Midden, laag, rechts, MidO)
        Tekenvlak.DrawLine(kleur, rechts, MidO, rechts, MidO)
    End Sub

    ''' <summary>
    ''' The third argument is the width and height of the bounding box that starts at (breedte,
    ''' hoogte). Erasing paints the background one pixel larger on every side so the antialiased rim
    ''' of the old stone is covered. Any other code draws nothing.
    ''' </summary>
    Private Sub TekenCirkel(breedte As Integer, hoogte As Integer, straal As Integer, kleur As Integer)
        'kleur=0 is verwijderen van een cirkel
        If kleur = wit Then
            Tekenvlak.FillEllipse(KwastWit, breedte, hoogte, straal, straal)
        ElseIf kleur = zwart Then
            Tekenvlak.FillEllipse(KwastZwart, breedte, hoogte, straal, straal)
        ElseIf kleur = leeg Then
            Tekenvlak.FillEllipse(KwastAchtergrond, breedte - 1, hoogte - 1, straal + 2, straal + 2)
        ElseIf kleur = highlight Then
            Tekenvlak.FillEllipse(KwastHighlight, breedte, hoogte, straal, straal)
        End If
    End Sub

    ''' <summary>
    ''' Clears Evaluatie and floods only the stones of the player to move, starting from that
    ''' player's edge; the recursion sets gewonnen but never clears it. For side 7, black seeds row
    ''' 1 at y 2..4 and column 1 at rows 1..7. White seeds row 1 at y 6..4 and the diagonal (1,7),
    ''' (2,8) and onwards; seeds that InBord rejects do nothing.
    ''' </summary>
    Private Sub Evalueer()
        For x = 1 To zijde * 2
            For y = 1 To zijde * 2
                Evaluatie(x, y) = leeg
            Next
        Next
        If AanZet = zwart Then
            For i = 1 To zijde \ 2
                RecursieZwart(1, i + 1)
            Next
            For i = 1 To zijde
                RecursieZwart(i, 1)
            Next
        Else
            For i = 1 To zijde \ 2
                RecursieWit(1, zijde - i)
            Next
            For i = 1 To zijde + 1
                RecursieWit(i, zijde - 1 + i)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Every rule violation is reported through this single exclamation box, with a fixed sentence
    ''' in front of the reason.
    ''' </summary>
    Private Sub FoutMsgBox(tekst As String)
        MsgBox("Illegal move. " & tekst, MsgBoxStyle.Exclamation, "Flecks")
    End Sub

    ''' <summary>
    ''' Sizes the form for the current zijde and centres it within the primary screen bounds.
    ''' </summary>
    Private Sub ZetWindowGrootte()
        Dim breedte, hoogte As Integer
        breedte = WindowBasisGrootteX + zijde * WindowBasisGrootteXVerschuiving
        hoogte = WindowBasisGrootteY + zijde * WindowBasisGrootteYVerschuiving
        Width = breedte
        Height = hoogte
        Left = (My.Computer.Screen.Bounds.Size.Width - breedte) / 2
        Top = (My.Computer.Screen.Bounds.Size.Height - hoogte) / 2
    End Sub

    ''' <summary>
    ''' Value 1 selects the orange-turquoise palette. Any other value selects black-white and also
    ''' sets the two menu checks. If PenLijnen already exists, the previous pens and brushes are
    ''' disposed before new ones are built from the colours.
    ''' </summary>
    Private Sub ZetKleuren(kleur As Integer)

        If kleur = 1 Then 'Oranje - turquoise
            KleurAchtergrond = Color.FromArgb(240, 240, 240) '240, 240, 240
            KleurLijnen = Color.FromArgb(120, 120, 120)
            KleurWit = Color.FromArgb(231, 66, 21) 'Oranje
            KleurZwart = Color.FromArgb(1, 113, 124)  'Turquoise
            KleurHighlight = Color.FromArgb(120, 90, 60)  'Bruin
            KleurNaam(1) = "orange" : KleurNaam(2) = "turquoise"

        Else 'Zwart - wit
            BlackAndWhite.Checked = True
            OrangeAndTurquoise.Checked = False
            KleurAchtergrond = Color.FromArgb(130, 90, 70)
            KleurLijnen = Color.FromArgb(60, 45, 35)
            KleurWit = Color.FromArgb(252, 252, 252)
            KleurZwart = Color.FromArgb(10, 10, 10)
            KleurHighlight = Color.FromArgb(60, 60, 160)
            KleurNaam(1) = "white" : KleurNaam(2) = "black"
        End If

        If PenLijnen IsNot Nothing Then 'De pennen en kwasten van de vorige kleuren opruimen
            PenLijnen.Dispose() : PenWit.Dispose() : PenZwart.Dispose() : penhighlight.Dispose()
            KwastWit.Dispose() : KwastZwart.Dispose() : KwastHighlight.Dispose() : KwastAchtergrond.Dispose()
        End If
        PenLijnen = New Pen(KleurLijnen)
        PenWit = New Pen(KleurWit)
        PenZwart = New Pen(KleurZwart)
        penhighlight = New Pen(KleurHighlight)
        KwastWit = New SolidBrush(KleurWit)
        KwastZwart = New SolidBrush(KleurZwart)
        KwastHighlight = New SolidBrush(KleurHighlight)
        KwastAchtergrond = New SolidBrush(KleurAchtergrond)
        Me.BackColor = KleurAchtergrond
    End Sub

    Dim KleurAchtergrond, KleurLijnen, KleurWit, KleurZwart, KleurHighlight As Color
    Dim PenWit, PenZwart, PenLijnen, penhighlight As Pen
    Dim KwastWit, KwastZwart, KwastHighlight, KwastAchtergrond As Brush


    ''' <summary>
    ''' Sets up the palette, a screen-sized drawing bitmap and the default game settings: white to
    ''' move, side 7, the start stones per side, and the matching window size and menu checks.
    ''' </summary>
    Private Sub InitVariabelen()
        'Initialiseren van het tekenvlak en globale variabelen
        ZetKleuren(1)

        ' Tekenvlak draws into a Bitmap that the form shows as its BackgroundImage, so a repaint of
        ' the window keeps what is drawn. A colour switch runs this again, so the old ones are disposed.
        If Tekenvlak IsNot Nothing Then Tekenvlak.Dispose() : BackgroundImage.Dispose()
        BackgroundImage = New Bitmap(My.Computer.Screen.Bounds.Width, My.Computer.Screen.Bounds.Height)
        Tekenvlak = Graphics.FromImage(BackgroundImage)
        Tekenvlak.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        AanZet = wit '1 is wits beurt, 2 is zwart
        AantalStartStenen(5) = 2
        AantalStartStenen(7) = 4
        AantalStartStenen(9) = 6
        zijde = 7 'Initialisatie
        ZwartBegint = False

        ZetWindowGrootte()
        OrangeAndTurquoise.Checked = True
        Grootte7.Checked = True

    End Sub

    ''' <summary>
    ''' Checks a push from (VanX, VanY) towards (NaarX, NaarY) and leaves afstand, dx, dy and
    ''' RijLengte for BeweegRij. Any error goes into FoutTekst, which the caller clears beforehand.
    ''' Only the three hex axes pass: along x, along y, or with x and y changing by the same amount.
    ''' </summary>
    Private Sub LegaleZet(VanX As Integer, VanY As Integer, NaarX As Integer, NaarY As Integer)

        dx = Math.Sign(NaarX - VanX)
        dy = Math.Sign(NaarY - VanY)
        If dx = 0 And dy = 0 Then
            FoutTekst = "Stone cannot be moved to itself."
        Else
            'First, the amount of spaces is calculated
            If dx = 0 Or dy = 0 Then
                ' On a straight axis one difference is zero, so the sum of both differences gives
                ' the distance; (3,3) to (3,5) gives |0-2| = 2.
                afstand = Math.Abs(VanX - NaarX + VanY - NaarY)
            ElseIf VanX - NaarX = VanY - NaarY Then
                afstand = Math.Abs(VanX - NaarX)
            Else
                FoutTekst = "Fields do not lie in one row."
                Exit Sub
            End If
            'Second, the amount of stones lying together in onw row is calculated
            RijLengte = 1
            ' Counts own stones in a row from the start in direction (dx, dy), the start included.
            ' It stops at the first field that is off the board or not the mover's colour.
            Do While InBord(VanX + RijLengte * dx, VanY + RijLengte * dy) And Bord(VanX + RijLengte * dx, VanY + RijLengte * dy) = AanZet
                RijLengte = RijLengte + 1
            Loop
            ' A row can be pushed at most as many fields as it has stones.
            If afstand > RijLengte Then
                FoutTekst = "Field cannot be reached."
            Else
                ' Every field the head moves into must exist and be empty. A nonzero Bord value
                ' means a stone of either colour.
                For i = RijLengte To RijLengte + afstand - 1
                    If InBord(VanX + i * dx, VanY + i * dy) Then
                        If Bord(VanX + i * dx, VanY + i * dy) Then
                            FoutTekst = "Stones cannot be moved to occupied fields."
                            Exit Sub
                        End If
                    Else
                        FoutTekst = "Stones cannot be moved from the board."
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the position and turn state, then draws the turn indicator and the start-stone tray.
    ''' NewGame_Click calls it after BordNaarScherm has drawn the empty board.
    ''' </summary>
    Private Sub InitNieuwSpel()
        Dim i, j As Integer
        'Initialisatie van het bord
        For i = 1 To 18
            For j = 1 To 18
                Bord(i, j) = leeg
            Next
        Next
        ZetNr = 1
        fase = 1
        If ZwartBegint Then
            AanZet = zwart
            ZwartBegonnen = True
        Else
            AanZet = wit
            ZwartBegonnen = False
        End If

        TekenIndicatorOpScherm()
        ' Clearing gewonnen lets FlecksForm_MouseDown accept board clicks again.
        gewonnen = leeg
        TekenStartstenenOpScherm()

    End Sub

    ''' <summary>
    ''' Handles fase 2. The clicked field becomes the row start only if it holds the mover's stone.
    ''' It is highlighted on screen only, and fase 3 then waits for the target click.
    ''' </summary>
    Private Sub OnthoudStartRij()

        If Bord(x, y) = AanZet Then
            StartRijX = x
            StartRijY = y
            VulVakje(x, y, highlight)
            fase = 3
        Else
            FoutMsgBox("Field is not " & KleurNaam(AanZet) & ".")
        End If

    End Sub

    ''' <summary>
    ''' Takes start stone number ZetNr of the mover off the tray by painting a background circle,
    ''' one pixel larger all round, where TekenStartstenenOpScherm drew it: the white column, or the
    ''' black column further right. When the second player's last start stone goes, the whole tray
    ''' and its outline are painted over.
    ''' </summary>
    Private Sub TekenStartSteenVanScherm()

        Dim breedte, hoogte As Single
        Dim rX, rY As Integer
        Dim DifY, DifX As Integer

        rX = OorsprongIndicatorX + 10
        rY = OorsprongStartStenenY + zijde * VeldHoogte
        DifX = VeldBreedte / 5
        DifY = VeldBreedte / 5
        If AanZet = Wit Then
            breedte = rX + 2 * DifX - SteenStraal / 2 + 5 - 1
            hoogte = rY + ((ZetNr * 3) - 1) * DifY - SteenStraal / 2 + 5 - 1
            Tekenvlak.FillEllipse(KwastAchtergrond, breedte, hoogte, StartSteenStraal + 2, StartSteenStraal + 2)
        Else
            breedte = rX + 5 * DifX - SteenStraal / 2 + 5 - 1
            hoogte = rY + ((ZetNr * 3) - 1) * DifY - SteenStraal / 2 + 5 - 1
            Tekenvlak.FillEllipse(KwastAchtergrond, breedte, hoogte, StartSteenStraal + 2, StartSteenStraal + 2)
        End If
        ' True only for the player who did not open. With white opening, ZwartBegonnen is False
        ' and (AanZet = Wit) is False for black, so the tray clears when black removes stone
        ' AantalStartStenen(zijde).
        If ZetNr = AantalStartStenen(zijde) And (AanZet = Wit) = ZwartBegonnen Then

            Tekenvlak.FillRectangle(KwastAchtergrond, rX - 1, rY - 1, 7 * DifX + 2, (AantalStartStenen(zijde) * 3 + 2) * DifY + 2)

        End If


    End Sub


    ''' <summary>
    ''' Draws the tray below the board: an outline 7*DifX wide with 3*DifY per start stone, and one
    ''' white and one black stone per step. With DifX = DifY = 10, stone i sits at tray y + 30*i -
    ''' 22, in columns tray x + 8 and tray x + 38.
    ''' </summary>
    Private Sub TekenStartstenenOpScherm()
        Dim rX, rY, DifY, DifX As Single
        Dim i As Single
        Dim xwit, xzwart, ywit, yzwart As Single
        rX = OorsprongIndicatorX + 10
        rY = OorsprongStartStenenY + zijde * VeldHoogte
        DifX = VeldBreedte / 5
        DifY = VeldBreedte / 5
        Tekenvlak.DrawRectangle(PenLijnen, rX, rY, 7 * DifX, (1 + AantalStartStenen(zijde) * 3) * DifY)
        For i = 1 To AantalStartStenen(zijde)
            xwit = rX + 2 * DifX - SteenStraal / 2 + 5
            ywit = rY + ((i * 3) - 1) * DifY - SteenStraal / 2 + 5
            xzwart = rX + 5 * DifX - SteenStraal / 2 + 5
            yzwart = rY + ((i * 3) - 1) * DifY - SteenStraal / 2 + 5
            Tekenvlak.FillEllipse(KwastWit, xwit, ywit, StartSteenStraal, StartSteenStraal)
            Tekenvlak.FillEllipse(KwastZwart, xzwart, yzwart, StartSteenStraal, StartSteenStraal)
        Next
    End Sub

    ''' <summary>
    ''' Puts a 2-pixel black dot at the centre of field (x, y). For side 5 the dot moves one field
    ''' right and 84 pixels down.
    ''' </summary>
    Private Sub TekenBolletje(x As Integer, y As Integer)
        'Plaatst een klein bolletje middenin het veld
        Dim beginy As Integer 'Linksboven is de oorsprong (0, 0)
        Dim beginx As Integer
        beginy = OorsprongBordY + x * VeldHoogte
        beginx = OorsprongBordX + zijde * OorsprongBordXVerschuiving + y * VeldBreedte - x * (VeldBreedte / 2)
        beginy = beginy - 1
        beginx = beginx - 1
        If zijde = 5 Then
            beginx = beginx + VeldBreedte
            beginy = beginy + 84
        End If
        TekenCirkel(beginx, beginy, 2, zwart)
    End Sub

    Private Sub TekenLijn(VanX As Integer, VanY As Integer, NaarX As Integer, NaarY As Integer)
        ' Deze sub wordt niet meer gebruikt
        Dim effx1, effy1, effx2, effy2 As Integer
        effy1 = OorsprongBordY + VanX * VeldHoogte
        effx1 = OorsprongBordX + zijde * OorsprongBordXVerschuiving + zijde * OorsprongBordXVerschuiving + VanY * VeldBreedte - VanX * (VeldBreedte / 2)
        effy2 = OorsprongBordY + NaarX * VeldHoogte
        effx2 = OorsprongBordX + zijde * OorsprongBordXVerschuiving + zijde * OorsprongBordXVerschuiving + NaarY * VeldBreedte - NaarX * (VeldBreedte / 2)
        If zijde = 5 Then
            effx1 = effx1 + VeldBreedte
            effy1 = effy1 + 84
            effx2 = effx2 + VeldBreedte
            effy2 = effy2 + 84
        End If
        Tekenvlak.DrawLine(PenLijnen, effx1, effy1, effx2, effy2)
    End Sub

    ''' <summary>
    ''' Colours the ring of fields just outside the board in the two player colours, then outlines
    ''' them with the matching pens. MaakRandGlad then trims their outer halves with background
    ''' quadrilaterals, so the border reads as a straight band. The fields at row zijde, columns 0
    ''' and 2*zijde, are split into halves of both colours with a divider line.
    ''' </summary>
    Private Sub TekenRand()
        Dim i As Integer
        'Boven-beneden
        For i = 1 To zijde
            VulVakjeAanDeRand(i - 1, 0, zwart)
            VulVakjeAanDeRand(zijde + i, zijde * 2, zwart)
            VulVakjeAanDeRand(zijde + i, i, wit)
            VulVakjeAanDeRand(i - 1, zijde - 1 + i, wit)
        Next
        ' (zijde - 1) / 2 is floating division, 3 for side 7, so the top and bottom border rows
        ' are split between the colours at their middle.
        For i = 1 To (zijde - 1) / 2
            VulVakjeAanDeRand(0, i, zwart)
            VulVakjeAanDeRand(zijde * 2, zijde * 2 - i, zwart)
            VulVakjeAanDeRand(zijde * 2, zijde + i, wit)
            VulVakjeAanDeRand(0, zijde - i, wit)
        Next
        VulHalfVakjeAanDeRand(zijde, 0, -1, zwart)
        VulHalfVakjeAanDeRand(zijde, 0, 0, wit)
        VulHalfVakjeAanDeRand(zijde, zijde * 2, -1, wit)
        VulHalfVakjeAanDeRand(zijde, zijde * 2, 0, zwart)
        TekenLijnTussenHalveVakjes(zijde, 0)
        TekenLijnTussenHalveVakjes(zijde, zijde * 2)
        For i = 1 To zijde
            TekenZeshoek(i - 1, 0, PenZwart)
            TekenZeshoek(zijde + i, zijde * 2, PenZwart)
            TekenZeshoek(zijde + i, i, PenWit)
            TekenZeshoek(i - 1, zijde - 1 + i, PenWit)
        Next
        For i = 1 To (zijde - 1) / 2
            TekenZeshoek(0, i, PenZwart)
            TekenZeshoek(zijde * 2, zijde * 2 - i, PenZwart)
            TekenZeshoek(zijde * 2, zijde + i, PenWit)
            TekenZeshoek(0, zijde - i, PenWit)
        Next
        ' Each call fills the quadrilateral spanned by four field centres given in board
        ' coordinates. Coordinates of -1 or 2*zijde+1 lie one step beyond the border ring.
        MaakRandGlad(0, -1, 0, zijde + 1, -1, zijde + 1, -1, -1)
        MaakRandGlad(2 * zijde, zijde - 1, 2 * zijde, 2 * zijde + 1, 2 * zijde + 1, 2 * zijde + 1, 2 * zijde + 1, zijde - 1)
        MaakRandGlad(-1, 0, zijde + 1, 0, zijde, -1, -1, -1)
        MaakRandGlad(zijde - 1, -1, 2 * zijde + 1, zijde + 1, 2 * zijde + 1, zijde, zijde, -1)
        MaakRandGlad(-1, zijde - 1, zijde + 1, 2 * zijde + 1, zijde + 1, 2 * zijde + 2, -1, zijde)
        MaakRandGlad(zijde, 2 * zijde, 2 * zijde + 1, 2 * zijde, 2 * zijde + 1, 2 * zijde + 1, zijde, 2 * zijde + 1)

    End Sub

    ''' <summary>
    ''' Converts four board coordinates to field-centre pixels with the same formula as VulVakje and
    ''' fills the polygon with the background brush.
    ''' </summary>
    Private Sub MaakRandGlad(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer, x3 As Integer, y3 As Integer, x4 As Integer, y4 As Integer)

        Dim x1eff, x2eff, x3eff, x4eff, y1eff, y2eff, y3eff, y4eff As Integer
        x1eff = OorsprongBordX + zijde * OorsprongBordXVerschuiving + y1 * VeldBreedte - x1 * (VeldBreedte / 2)
        y1eff = OorsprongBordY + x1 * VeldHoogte
        x2eff = OorsprongBordX + zijde * OorsprongBordXVerschuiving + y2 * VeldBreedte - x2 * (VeldBreedte / 2)
        y2eff = OorsprongBordY + x2 * VeldHoogte
        x3eff = OorsprongBordX + zijde * OorsprongBordXVerschuiving + y3 * VeldBreedte - x3 * (VeldBreedte / 2)
        y3eff = OorsprongBordY + x3 * VeldHoogte
        x4eff = OorsprongBordX + zijde * OorsprongBordXVerschuiving + y4 * VeldBreedte - x4 * (VeldBreedte / 2)
        y4eff = OorsprongBordY + x4 * VeldHoogte

        Dim punten(0 To 3) As System.Drawing.Point
        Dim punt1, punt2, punt3, punt4 As System.Drawing.Point

        punt1 = New System.Drawing.Point(x1eff, y1eff)
        punt2 = New System.Drawing.Point(x2eff, y2eff)
        punt3 = New System.Drawing.Point(x3eff, y3eff)
        punt4 = New System.Drawing.Point(x4eff, y4eff)
        punten(0) = punt1
        punten(1) = punt2
        punten(2) = punt3
        punten(3) = punt4
        Tekenvlak.FillPolygon(KwastAchtergrond, punten)
    End Sub

    ''' <summary>
    ''' Draws a horizontal line, one field wide, through the centre of field (x, y) in the highlight
    ''' pen, between the two halves of a split border field.
    ''' </summary>
    Private Sub TekenLijnTussenHalveVakjes(x As Integer, y As Integer)

        Dim linksx, rechtsx, lijny As Integer
        Dim beginx, beginy As Integer
        beginy = OorsprongBordY + x * VeldHoogte
        beginx = OorsprongBordX + zijde * OorsprongBordXVerschuiving + y * VeldBreedte - x * (VeldBreedte / 2)
        linksx = beginx - VeldBreedte \ 2
        rechtsx = beginx + VeldBreedte \ 2
        lijny = beginy
        Tekenvlak.DrawLine(penhighlight, linksx, lijny, rechtsx, lijny)

    End Sub

    ''' <summary>
    ''' Fills half a hexagon around field (x, y). A nonzero Boven keeps the upper half by pulling
    ''' the lower points up to the centre line; zero keeps the lower half. The colour wit uses the
    ''' white brush, and anything else the black one.
    ''' </summary>
    Private Sub VulHalfVakjeAanDeRand(x As Integer, y As Integer, Boven As Integer, kleur As Integer)
        Dim beginx, beginy, linksx, rechtsx As Integer
        Dim lijnonderenx, boveny, lijnbovery, middeny, lijnonderny, ondery As Integer
        Dim punt1, punt2, punt3, punt4, punt5, punt6 As System.Drawing.Point
        Dim punten(0 To 5) As System.Drawing.Point 'Dimensies van de array die de punten OP DE RAND haldt
        beginy = OorsprongBordY + x * VeldHoogte
        beginx = OorsprongBordX + zijde * OorsprongBordXVerschuiving + y * VeldBreedte - x * (VeldBreedte / 2)
        linksx = beginx - VeldBreedte \ 2
        rechtsx = beginx
        lijnonderenx = beginx + VeldBreedte \ 2
        boveny = beginy - VeldHoogte \ 2 - 7
        lijnbovery = beginy - VeldHoogte \ 2 + 7
        middeny = beginy
        lijnonderny = beginy + VeldHoogte \ 2 - 7
        ondery = beginy + VeldHoogte \ 2 + 7
        If Boven Then
            lijnonderny = middeny
            ondery = middeny
        Else
            boveny = middeny
            lijnbovery = middeny
        End If
        punt1 = New System.Drawing.Point(rechtsx, boveny)
        punt2 = New System.Drawing.Point(lijnonderenx, lijnbovery)
        punt3 = New System.Drawing.Point(lijnonderenx, lijnonderny)
        punt4 = New System.Drawing.Point(rechtsx, ondery)
        punt5 = New System.Drawing.Point(linksx, lijnonderny)
        punt6 = New System.Drawing.Point(linksx, lijnbovery)
        punten(0) = punt1
        punten(1) = punt2
        punten(2) = punt3
        punten(3) = punt4
        punten(4) = punt5
        punten(5) = punt6
        If kleur = Wit Then
            Tekenvlak.FillPolygon(KwastWit, punten)
        Else
            Tekenvlak.FillPolygon(KwastZwart, punten)
        End If
    End Sub

    ''' <summary>
    ''' Fills a full hexagon around field (x, y) with the same six corners that TekenZeshoek
    ''' outlines.
    ''' </summary>
    Private Sub VulVakjeAanDeRand(x As Integer, y As Integer, kleur As Integer)
        Dim beginx, beginy, linksx, rechtsx, lijnonderenx, boveny, lijnbovery, lijnonderny, ondery As Integer
        Dim punt1, punt2, punt3, punt4, punt5, punt6 As System.Drawing.Point
        Dim punten(0 To 5) As System.Drawing.Point 'Dimensies van de array die de punten OP DE RAND haldt
        beginy = OorsprongBordY + x * VeldHoogte
        beginx = OorsprongBordX + zijde * OorsprongBordXVerschuiving + y * VeldBreedte - x * (VeldBreedte / 2)
        linksx = beginx - VeldBreedte \ 2
        rechtsx = beginx
        lijnonderenx = beginx + VeldBreedte \ 2
        boveny = beginy - VeldHoogte \ 2 - 7
        lijnbovery = beginy - VeldHoogte \ 2 + 7
        lijnonderny = beginy + VeldHoogte \ 2 - 7
        ondery = beginy + VeldHoogte \ 2 + 7

        punt1 = New System.Drawing.Point(rechtsx, boveny)
        punt2 = New System.Drawing.Point(lijnonderenx, lijnbovery)
        punt3 = New System.Drawing.Point(lijnonderenx, lijnonderny)
        punt4 = New System.Drawing.Point(rechtsx, ondery)
        punt5 = New System.Drawing.Point(linksx, lijnonderny)
        punt6 = New System.Drawing.Point(linksx, lijnbovery)
        punten(0) = punt1
        punten(1) = punt2
        punten(2) = punt3
        punten(3) = punt4
        punten(4) = punt5
        punten(5) = punt6
        If kleur = Wit Then
            Tekenvlak.FillPolygon(KwastWit, punten)
        Else
            Tekenvlak.FillPolygon(KwastZwart, punten)
        End If
    End Sub

    ''' <summary>
    ''' Puts real stones on the same border fields that TekenRand colours. Because it goes through
    ''' VulVakje, it also writes them into Bord at indices 0 and 2*zijde.
    ''' </summary>
    Private Sub TekenStenenAanDeRand()
        Dim i As Integer
        'Boven-beneden
        For i = 1 To zijde
            VulVakje(i - 1, 0, zwart)
            VulVakje(zijde + i, zijde * 2, zwart)
            VulVakje(zijde + i, i, wit)
            VulVakje(i - 1, zijde - 1 + i, wit)
        Next
        For i = 1 To (zijde - 1) / 2
            VulVakje(0, i, zwart)
            VulVakje(zijde * 2, zijde * 2 - i, zwart)
            VulVakje(zijde * 2, zijde + i, wit)
            VulVakje(0, zijde - i, wit)
        Next
    End Sub

    ''' <summary>
    ''' Start phase: a loose stone may go on any empty field, but the opening player's first stone
    ''' must touch one of the six edges. On success the stone is placed, its copy leaves the tray
    ''' and the turn passes.
    ''' </summary>
    Private Sub VoegStartsteenToe()
        Dim FoutStartSteenTekst As String = ""
        ' (Not (AanZet = wit)) = ZwartBegonnen holds exactly when the mover opened the game: white
        ' with ZwartBegonnen False, or black with it True.
        If ZetNr = 1 And (Not (AanZet = wit)) = ZwartBegonnen Then
            FoutStartSteenTekst = "First stone must be put on the edge of the board."
            ' The six edges are: top x = 1, upper right y - x = zijde - 1, right y = 2*zijde - 1,
            ' bottom x = 2*zijde - 1, lower left x - y = zijde - 1, and left y = 1. For side 7,
            ' field (3, 9) qualifies because 9 - 3 = 6.
            If x = 1 Then FoutStartSteenTekst = ""
            If y - x = zijde - 1 Then FoutStartSteenTekst = ""
            If y = zijde * 2 - 1 Then FoutStartSteenTekst = ""
            If x = zijde * 2 - 1 Then FoutStartSteenTekst = ""
            If x - y = zijde - 1 Then FoutStartSteenTekst = ""
            If y = 1 Then FoutStartSteenTekst = ""
        End If
        ' Occupancy is checked after the edge rule, so its message wins when both fail.
        If Not Bord(x, y) = leeg Then
            FoutStartSteenTekst = "Field is not empty."
        End If
        If FoutStartSteenTekst = "" Then
            'Startfase wordt gemarkeerd
            VulVakje(x, y, AanZet)
            TekenStartSteenVanScherm()
            VolgendeZet()
        Else
            FoutMsgBox(FoutStartSteenTekst)
        End If
    End Sub
    ''' <summary>
    ''' Handles fase 1. The empty field must touch a stone of the mover in one of the six hex
    ''' directions. After placing, only the mover's connection is tested, and the same player goes
    ''' on to pick a row in fase 2.
    ''' </summary>
    Private Sub VoegSteenToe()

        If Bord(x, y) = leeg Then
            Dim doorlating As Integer
            doorlating = 0
            ' doorlating becomes -1 (True) when any neighbour matches. The six offsets are the hex
            ' neighbours of this layout.
            If InBord(x - 1, y - 1) And Bord(x - 1, y - 1) = AanZet Then doorlating = -1
            If InBord(x - 1, y) And Bord(x - 1, y) = AanZet Then doorlating = -1
            If InBord(x, y - 1) And Bord(x, y - 1) = AanZet Then doorlating = -1
            If InBord(x, y + 1) And Bord(x, y + 1) = AanZet Then doorlating = -1
            If InBord(x + 1, y) And Bord(x + 1, y) = AanZet Then doorlating = -1
            If InBord(x + 1, y + 1) And Bord(x + 1, y + 1) = AanZet Then doorlating = -1
            If doorlating Then
                VulVakje(x, y, AanZet)
                Evalueer()
                If gewonnen Then
                    MsgBox("The player with " & KleurNaam(AanZet) & " has won.", MsgBoxStyle.Information, "Flecks")
                End If
                fase = 2
            Else
                FoutMsgBox("Field is not adjacent to a " & KleurNaam(AanZet) & " stone.")
            End If
        Else
            FoutMsgBox("Field is not empty.")
        End If
    End Sub

    ''' <summary>
    ''' Ends a turn. If the mover has connected, the win is announced and the turn stays. Otherwise
    ''' ZetNr advances after the second player of each pair, the colour flips and fase goes back to
    ''' 1.
    ''' </summary>
    Private Sub VolgendeZet()

        Evalueer()
        If gewonnen Then
            MsgBox("The player with " & KleurNaam(AanZet) & " has won.", MsgBoxStyle.Information, "Flecks")
        Else
            ' Parsed as ((AanZet = Zwart) = ZwartBegonnen). With white opening and black to move,
            ' this is True = False; Not makes it True, so ZetNr rises once per white-black pair.
            If Not (AanZet = Zwart = ZwartBegonnen) Then ZetNr = ZetNr + 1
            AanZet = 3 - AanZet
            fase = 1
            TekenIndicatorOpScherm()
            'Beurt verandert
        End If

    End Sub

    ''' <summary>
    ''' Draws a stone at field (x, y), erases it with leeg, or highlights it, and keeps Bord in
    ''' step. Because a highlight changes only the screen, the stored colour survives a selection.
    ''' </summary>
    Private Sub VulVakje(x As Integer, y As Integer, kleur As Integer)
        Dim beginy, beginx As Integer 'Linksboven is de oorsprong (0, 0)
        beginy = OorsprongBordY + x * VeldHoogte
        beginx = OorsprongBordX + zijde * OorsprongBordXVerschuiving + y * VeldBreedte - x * (VeldBreedte / 2)
        beginy -= SteenStraal / 2
        beginx -= SteenStraal / 2
        TekenCirkel(beginx, beginy, SteenStraal, kleur)
        If Not kleur = highlight Then Bord(x, y) = kleur
    End Sub

    ''' <summary>
    ''' Depth-first flood over connected white stones from a seed field, marking each in Evaluatie
    ''' so no field is entered twice. For side 7, reaching row 13 at y 10 or less, or the edge where
    ''' x - y = 6 from row 7 down, sets gewonnen.
    ''' </summary>
    Private Sub RecursieWit(x As Integer, y As Integer)
        'Looks if the board is connected from bottomright to topbottom
        If InBord(x, y) And Evaluatie(x, y) <> wit And Bord(x, y) = wit Then
            Evaluatie(x, y) = wit
            If x = zijde * 2 - 1 And y <= (zijde + zijde \ 2) Then gewonnen = -1
            If x >= zijde And x = (y + zijde - 1) Then gewonnen = -1

            RecursieWit(x - 1, y - 1)
            RecursieWit(x - 1, y)
            RecursieWit(x, y - 1)
            RecursieWit(x, y + 1)
            RecursieWit(x + 1, y)
            RecursieWit(x + 1, y + 1)
        End If
    End Sub


    ''' <summary>
    ''' Redraws both colour squares and puts a black arrow before the square of the player to move.
    ''' It also paints background over the other arrow's place, so only one arrow shows.
    ''' </summary>
    Private Sub TekenIndicatorOpScherm()
        Dim PijlX, XEenheid, Y1Eenheid As Integer
        'Het bolletje
        XEenheid = OorsprongIndicatorX + 40
        Y1Eenheid = OorsprongIndicatorY
        Tekenvlak.FillRectangle(KwastWit, XEenheid, Y1Eenheid + 12, 22, 22)
        Tekenvlak.FillRectangle(KwastZwart, XEenheid, Y1Eenheid + 48, 22, 22)

        'Het pijltje ervoorheen
        PijlX = OorsprongIndicatorX
        If AanZet = wit Then
            'Wit is aan zet
            Tekenvlak.DrawLine(Pens.Black, PijlX + 10, 143, PijlX + 30, 143)
            Tekenvlak.DrawLine(Pens.Black, PijlX + 30, 143, PijlX + 30 - 8.0F, 135)
            Tekenvlak.DrawLine(Pens.Black, PijlX + 30, 143, PijlX + 30 - 8.0F, 151)
            Tekenvlak.FillRectangle(KwastAchtergrond, PijlX + 10 - 1, 170.0F, 30, 19)
        Else
            'Zwart is aan zet
            Tekenvlak.DrawLine(Pens.Black, PijlX + 10, 179, PijlX + 30, 179)
            Tekenvlak.DrawLine(Pens.Black, PijlX + 30, 179, PijlX + 30 - 8.0F, 171)
            Tekenvlak.DrawLine(Pens.Black, PijlX + 30, 179, PijlX + 30 - 8.0F, 187)
            Tekenvlak.FillRectangle(KwastAchtergrond, PijlX + 10 - 1, 134.0F, 30, 19)
        End If

    End Sub

    ''' <summary>
    ''' The same flood for black. For side 7, reaching row 13 at y 10 or more, or column 13 from row
    ''' 7 down, sets gewonnen.
    ''' </summary>
    Private Sub RecursieZwart(x As Integer, y As Integer)
        'Looks if the board is connected from bottomleft to topright
        If InBord(x, y) And Evaluatie(x, y) <> zwart And Bord(x, y) = zwart Then
            Evaluatie(x, y) = zwart
            If x = zijde * 2 - 1 And y >= (zijde * 2 - 1) - zijde \ 2 Then gewonnen = -1
            If y = (zijde * 2 - 1) And x >= zijde Then gewonnen = -1


            RecursieZwart(x - 1, y - 1)
            RecursieZwart(x - 1, y)
            RecursieZwart(x, y - 1)
            RecursieZwart(x, y + 1)
            RecursieZwart(x + 1, y)
            RecursieZwart(x + 1, y + 1)
        End If
    End Sub

    ''' <summary>
    ''' Paints a form-sized area of the bitmap with the background and queues a repaint; Bord keeps
    ''' its contents.
    ''' </summary>
    Private Sub WisScherm()
        Tekenvlak.FillRectangle(KwastAchtergrond, 1, 1, Me.Width, Me.Height)
        Invalidate()
    End Sub

    ''' <summary>
    ''' Sets side 7 with its menu checks and window size, without clearing or redrawing anything.
    ''' </summary>
    Private Sub InitNieuwSpelGrootte7()

        zijde = 7
        Grootte5.Checked = False
        Grootte7.Checked = True
        Grootte9.Checked = False
        ZetWindowGrootte()
    End Sub

    ''' <summary>
    ''' InitializeComponent creates the menu items whose checks InitVariabelen sets, so it runs
    ''' first.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        ZetKleuren(1)

        InitVariabelen()


    End Sub

    ''' <summary>
    ''' The order matters: the canvas is cleared, the empty board and border are drawn, then
    ''' InitNieuwSpel resets the state and draws the indicator and tray on top. The repaint queued
    ''' by WisScherm shows all of it after the handler returns.
    ''' </summary>
    Private Sub NewGame_Click(sender As Object, e As EventArgs) Handles NewGame.Click
        WisScherm()
        BordNaarScherm()
        InitNieuwSpel()

    End Sub

    ''' <summary>
    ''' Turns the click into board indices by inverting the field-centre formula. The row comes from
    ''' the height, then the column from the width, corrected by half a field per row. For side 7, a
    ''' click at (315, 130) gives exactly (1, 1).
    ''' </summary>
    Private Sub FlecksForm_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown

        'X-waarde en Y-waarde van je klik worden bepaald met de bijbehorende pixel-coördinaten
        Dim exactx, exacty As Single
        Dim schermX, schermY As Integer
        schermX = e.X
        schermY = e.Y
        exactx = (schermY - OorsprongBordY) / VeldHoogte
        exacty = (schermX - OorsprongBordX - zijde * OorsprongBordXVerschuiving + exactx * (VeldBreedte / 2)) / VeldBreedte

        'Feedback als een speler op het vakje klikt waar hij niet in kan stappen
        x = Int(exactx + 0.5)
        y = Int(exacty + 0.5)
        ' Board clicks are ignored once gewonnen is set. While start stones remain, the start
        ' phase comes before fase.
        If Math.Abs(exactx - x) + Math.Abs(exacty - y) < 0.7 And InBord(x, y) And Not gewonnen Then
            If ZetNr <= AantalStartStenen(zijde) Then
                VoegStartsteenToe()
            ElseIf fase = 1 Then
                VoegSteenToe()
            ElseIf fase = 2 Then
                OnthoudStartRij()
            Else
                BeweegRij()
            End If
        End If
        ' The indicator squares also work as pass buttons: clicking the square of the player not
        ' on move hands the turn to that player.
        Dim beginx, beginy As Integer
        beginx = OorsprongIndicatorX + 40
        beginy = OorsprongIndicatorY
        Tekenvlak.FillRectangle(KwastWit, beginx, beginy + 12, 22, 22)
        Tekenvlak.FillRectangle(KwastZwart, beginx, beginy + 48, 22, 22)


        If schermX > beginx And schermX < beginx + 22 Then
            If schermY > beginy + 12 And schermY < beginy + 12 + 22 Then
                If Not AanZet = wit Then
                    ' A pass during fase 3 first redraws the highlighted start stone in its
                    ' colour. During the start phase, the unplaced start stone still leaves the
                    ' tray.
                    If fase = 3 Then VulVakje(StartRijX, StartRijY, AanZet)
                    If ZetNr <= AantalStartStenen(zijde) Then

                        TekenStartSteenVanScherm()
                    End If
                    VolgendeZet()
                End If
            End If
            If schermY > beginy + 48 And schermY < beginy + 48 + 22 Then
                If Not AanZet = zwart Then
                    If fase = 3 Then VulVakje(StartRijX, StartRijY, AanZet)
                    If ZetNr <= AantalStartStenen(zijde) Then

                        TekenStartSteenVanScherm()
                    End If
                    VolgendeZet()
                End If
            End If
        End If
        ' The bitmap is the form's background image, so Invalidate repaints the form with
        ' everything drawn above.
        Invalidate()
    End Sub


    ''' <summary>
    ''' Shows a fixed about text, its lines joined with line feeds, in an OK-only box.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim info As String 'Local variable declaration
        info = "Flecks" & vbLf 'Setting value of MsgBoxText
        info &= vbLf
        info &= "Pim Voorbeeld" & vbLf
        info &= "pim@voorbeeld.example" & vbLf
        info &= "www.voorbeeld.example/hex" & vbLf
        info &= vbLf
        info &= "© 2014"


        MsgBox(info, MsgBoxStyle.OkOnly, "About Flecks")
    End Sub


    Private Sub Quit_Click(sender As Object, e As EventArgs) Handles Quit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Changing the size resizes the window and clears the drawing. Bord and the turn state remain
    ''' until New Game runs InitNieuwSpel.
    ''' </summary>
    Private Sub Grootte5_Click(sender As Object, e As EventArgs) Handles Grootte5.Click
        If Not zijde = 5 Then
            zijde = 5
            ZetWindowGrootte()
            Grootte5.Checked = True
            Grootte7.Checked = False
            Grootte9.Checked = False
            WisScherm()
        End If
    End Sub

    Private Sub Grootte7_Click(sender As Object, e As EventArgs) Handles Grootte7.Click
        If Not zijde = 7 Then
            zijde = 7
            ZetWindowGrootte()
            Grootte5.Checked = False
            Grootte7.Checked = True
            Grootte9.Checked = False
            WisScherm()
        End If
    End Sub

    Private Sub Grootte9_Click(sender As Object, e As EventArgs) Handles Grootte9.Click
        If Not zijde = 9 Then
            zijde = 9
            ZetWindowGrootte()
            Grootte5.Checked = False
            Grootte7.Checked = False
            Grootte9.Checked = True
            WisScherm()
        End If
    End Sub

    ''' <summary>
    ''' Switching to orange-turquoise rebuilds the palette and the drawing bitmap through
    ''' InitVariabelen, which also resets the side to 7 and puts white on move.
    ''' </summary>
    Private Sub OrangeAndTurquoise_Click_1(sender As Object, e As EventArgs) Handles OrangeAndTurquoise.Click
        If OrangeAndTurquoise.Checked = False Then
            OrangeAndTurquoise.Checked = True
            BlackAndWhite.Checked = False
            ZetKleuren(1)
            InitVariabelen()
            InitNieuwSpelGrootte7()

        End If
    End Sub

    ''' <summary>
    ''' Any code other than 1 selects black-white in ZetKleuren. Here the bitmap is kept and wiped
    ''' by WisScherm rather than recreated.
    ''' </summary>
    Private Sub BlackAndWhite_Click_1(sender As Object, e As EventArgs) Handles BlackAndWhite.Click
        If Not BlackAndWhite.Checked Then
            BlackAndWhite.Checked = True
            OrangeAndTurquoise.Checked = False
            ZetKleuren(Zwart)
            InitNieuwSpelGrootte7()
            WisScherm()
        End If
    End Sub

    ''' <summary>
    ''' Draws a fixed example position straight onto the current board; VulVakje also writes those
    ''' stones into Bord.
    ''' </summary>
    Private Sub VoorbeeldenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VoorbeeldenToolStripMenuItem.Click
        ZetVoorbeeldOpScherm3()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Fixed example placements, where colour 2 is zwart and 1 is wit.
    ''' </summary>
    Private Sub ZetVoorbeeldOpScherm1()
        VulVakje(1, 3, 2)
        VulVakje(2, 4, 2)
        VulVakje(3, 5, 2)
        VulVakje(4, 6, 2)
        VulVakje(4, 3, 2)
        VulVakje(7, 5, 2)
        VulVakje(7, 6, 2)

    End Sub
    Private Sub ZetVoorbeeldOpScherm2()
        VulVakje(2, 4, 2)
        VulVakje(3, 6, 2)
        VulVakje(5, 6, 2)
        VulVakje(8, 8, 2) 'aan de rand
        VulVakje(3, 4, 1)
        VulVakje(5, 3, 1)
        VulVakje(5, 5, 1)
        VulVakje(6, 9, 1) 'aan de rand
    End Sub
    Private Sub ZetVoorbeeldOpScherm3()
        VulVakje(2, 1, 2)
        VulVakje(2, 2, 2)
        VulVakje(2, 4, 2)
        VulVakje(3, 3, 2)
        VulVakje(3, 5, 2)
        VulVakje(4, 4, 2)
        VulVakje(4, 5, 2)
        VulVakje(5, 6, 2)
        VulVakje(6, 6, 2)
        VulVakje(7, 6, 2)
        VulVakje(8, 6, 2)
        VulVakje(9, 7, 2)
        VulVakje(9, 8, 2)
        VulVakje(1, 2, 1)
        VulVakje(2, 3, 1)
        VulVakje(3, 2, 1)
        VulVakje(3, 4, 1)
        VulVakje(3, 6, 1)
        VulVakje(3, 7, 1)
        VulVakje(4, 6, 1)
        VulVakje(5, 5, 1)
        VulVakje(6, 4, 1)
        VulVakje(6, 5, 1)
        VulVakje(7, 7, 1)
        VulVakje(7, 8, 1)
        VulVakje(7, 9, 1)

    End Sub


End Class
