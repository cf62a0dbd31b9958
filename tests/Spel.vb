''' <summary>
''' Bestuurt het echte FlecksForm zoals een speler: menu's kiezen, op het bord klikken en de
''' meldingen lezen. Een Windows Forms Timer sluit elke MsgBox die opengaat en onthoudt de titel
''' en de tekst (Mono's MessageBox bewaart die in msgbox_text).
''' </summary>
Friend Class Spel
    Implements IDisposable

    Const Vlaggen = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Public ReadOnly Venster As Form
    Public ReadOnly Titels As New List(Of String)
    Public ReadOnly Berichten As New List(Of String)
    Dim WithEvents Sluiter As New Timer With {.Interval = 50}

    Public Sub New()
        Venster = Activator.CreateInstance(Type.GetType("Flecks.FlecksForm, Flecks"), True)
        Venster.Show()
        Sluiter.Start()
        Application.DoEvents()
    End Sub

    Private Sub Sluiter_Tick(sender As Object, e As EventArgs) Handles Sluiter.Tick
        For Each melding As Form In Application.OpenForms
            If melding IsNot Venster Then
                Titels.Add(melding.Text)
                Berichten.Add(melding.GetType().GetField("msgbox_text", Vlaggen).GetValue(melding))
                melding.Close()
                Exit For
            End If
        Next
    End Sub

    Public Function Veld(naam As String) As Object
        Return Venster.GetType().GetField(naam, Vlaggen).GetValue(Venster)
    End Function

    Public Function Bord(rij As Integer, kolom As Integer) As Integer
        Return Veld("Bord")(rij, kolom)
    End Function

    Public Function Menu(naam As String) As ToolStripMenuItem
        Return Venster.GetType().GetProperty(naam, Vlaggen).GetValue(Venster)
    End Function

    Public Sub Kies(naam As String)
        Menu(naam).PerformClick()
        Application.DoEvents()
    End Sub

    Public Sub KlikPixel(x As Integer, y As Integer)
        Venster.GetType().GetMethod("OnMouseDown", Vlaggen).Invoke(Venster, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Het midden van veld (rij, kolom) ligt op x = 150 + zijde*20 + kolom*50 - rij*25, y = 88 + rij*42.
    ''' </summary>
    Public Function VeldX(rij As Integer, kolom As Integer) As Integer
        Return 150 + Veld("zijde") * 20 + kolom * 50 - rij * 25
    End Function

    Public Sub Klik(ParamArray velden() As Integer)
        For i = 0 To velden.Length - 1 Step 2
            KlikPixel(VeldX(velden(i), velden(i + 1)), 88 + velden(i) * 42)
        Next
    End Sub

    ''' <summary>
    ''' Klikt het vakje van de wachtende speler naast de pijl: oranje op y 144, turquoise op y 180.
    ''' </summary>
    Public Sub Pas(Optional keer As Integer = 1)
        For i = 1 To keer
            KlikPixel(87, If(Veld("AanZet") = 1, 180, 144))
        Next
    End Sub

    ''' <summary>
    ''' De kleur die het scherm op dit punt van het venster toont.
    ''' </summary>
    Public Function Pixel(x As Integer, y As Integer) As Integer
        Application.DoEvents()
        Dim beeld As New Bitmap(1, 1)
        Graphics.FromImage(beeld).CopyFromScreen(Venster.PointToScreen(New Point(x, y)), Point.Empty, New Size(1, 1))
        Return beeld.GetPixel(0, 0).ToArgb()
    End Function

    Public Function PixelVeld(rij As Integer, kolom As Integer) As Integer
        Return Pixel(VeldX(rij, kolom), 88 + rij * 42)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Sluiter.Dispose()
        Venster.Dispose()
    End Sub

End Class
