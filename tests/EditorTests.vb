Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What a user does, through frmMain and frmEditor as the program joins them. Keys reach the
''' editor through its KeyCatcher, and modal windows are answered by a timer.
''' </summary>
Public Class EditorTests

    ''' <summary>
    ''' Looks up a non-public instance method named nazev on typ and invokes it on cil with args,
    ''' which is how the tests reach protected members such as Control.OnKeyDown and the
    ''' application's OnCreateMainForm; an unknown name makes GetMethod return Nothing and the call
    ''' fail.
    ''' </summary>
    Private Shared Function Volej(cil As Object, typ As Type, nazev As String, ParamArray args() As Object) As Object
        Return typ.GetMethod(nazev, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cil, args)
    End Function

    ''' <summary>
    ''' Shows a fresh main window and clicks its menu item for a new song, then takes the first MDI
    ''' child as the editor, so the click must have opened exactly that editor.
    ''' </summary>
    Private Shared Function NovyEditor() As frmEditor
        Dim hlavni As New frmMain
        hlavni.Show()
        hlavni.NováToolStripMenuItem1.PerformClick()
        Return DirectCast(hlavni.MdiChildren(0), frmEditor)
    End Function

    Private Shared Sub Klavesy(ed As frmEditor, ParamArray klavesy() As Keys)
        For Each k As Keys In klavesy
            ' Each key becomes one KeyDown raised on KeyCatcher, with no KeyPress or KeyUp, and
            ' modifiers travel in the same value, e.g. Keys.Shift Or Keys.C.
            Volej(ed.KeyCatcher, GetType(Control), "OnKeyDown", New KeyEventArgs(k))
        Next
    End Sub

    Private Shared Function Obsah(ed As frmEditor) As String
        ' A note is written as its pitch name followed by its length and any other element as "p"
        ' and its length, e.g. "c1 p1"; the length is converted with the current culture, so 1.5
        ' reads "1.5" only where the decimal separator is a period.
        Return String.Join(" ", ed.radek.Select(Function(o) If(TypeOf o Is Nota, DirectCast(o, Nota).vyska.ToString(), "p") & o.delka))
    End Function

    Private Shared Function Vykresli(ed As frmEditor) As Bitmap
        ' Renders the control into a bitmap of its own size so the tests can read pixels off the
        ' drawn staff.
        Dim bmp As New Bitmap(ed.PictureBox1.Width, ed.PictureBox1.Height)
        ed.PictureBox1.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
        Return bmp
    End Function

    ''' <summary>Width of the blue cursor marker, starting from x.</summary>
    Private Shared Function SirkaZnacky(bmp As Bitmap, x As Integer) As Integer
        Dim sirka As Integer = 0
        ' Counts pure blue pixels along row 112 rightwards from x and stops at the first other
        ' colour, so a start outside the marker gives 0.
        While bmp.GetPixel(x + sirka, 112).ToArgb() = Color.Blue.ToArgb()
            sirka += 1
        End While
        Return sirka
    End Function

    ''' <summary>Runs akce and answers the modal window it opens; returns that window's type, or Nothing.</summary>
    Private Shared Function Odpovez(akce As Action, odpoved As DialogResult) As String
        Dim okno As String = Nothing
        ' A Windows Forms timer ticks on the UI thread, and the modal window's own message loop
        ' keeps those ticks coming while akce is blocked inside it.
        Dim t As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal Then
                                       ' Stopping first means only one modal window is answered,
                                       ' and setting DialogResult closes it and hands odpoved back
                                       ' to whoever opened it.
                                       t.Stop()
                                       okno = f.GetType().Name
                                       f.DialogResult = odpoved
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        akce()
        ' If akce opened nothing, no tick has run and okno stays Nothing; stopping here keeps a
        ' later tick from answering a window in another test.
        t.Stop()
        Return okno
    End Function

    Private Shared Function Soubor(xml As String) As String
        ' GetTempFileName already creates the empty file, which is then overwritten with the given
        ' XML.
        Dim cesta As String = Path.GetTempFileName()
        File.WriteAllText(cesta, xml)
        Return cesta
    End Function

    <Fact>
    Sub Start_HlavniOknoSMenuSkladba()
        Dim app As New Global.NotovyEditor.My.MyApplication()
        ' OnCreateMainForm and the MainForm property are protected, so both are reached through
        ' reflection without starting the application.
        Volej(app, app.GetType(), "OnCreateMainForm")
        Dim hlavni = DirectCast(app.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Form)
        Assert.IsType(Of frmMain)(hlavni)
        Assert.Equal("Notový editor", hlavni.Text)
        Assert.True(hlavni.IsMdiContainer)
        Assert.Equal("&Skladba", hlavni.MainMenuStrip.Items(0).Text)
    End Sub

    <Fact>
    Sub Nova_PrazdnyEditorVeCtyrctvrtecnimTaktu()
        Dim ed = NovyEditor()
        Assert.Equal("Nová skladba", ed.Text)
        Assert.Equal(4, ed.takt)
        Assert.True(ed.miT4.Checked)
        Assert.Empty(ed.radek)
        Assert.Contains("mezerník", ed.Label1.Text)
    End Sub

    <Fact>
    Sub Vkladani_NotyPodleKlavesAPomlkaMezernikem()
        Dim ed = NovyEditor()
        ' Letters insert notes of length 1 named after the key, Space inserts a rest, and Shift
        ' gives the upper octave, e.g. Shift+C gives sc.
        Klavesy(ed, Keys.C, Keys.Space, Keys.D, Keys.E, Keys.F, Keys.G, Keys.A, Keys.H, Keys.Shift Or Keys.C, Keys.Shift Or Keys.H)
        Assert.Equal("c1 p1 d1 e1 f1 g1 a1 h1 sc1 sh1", Obsah(ed))
    End Sub

    <Fact>
    Sub Upravy_KurzorAMazani()
        Dim ed = NovyEditor()
        ' Trace: after c d e f, two Lefts put the cursor before e, Delete removes e, Right steps
        ' past f and Back removes f.
        Klavesy(ed, Keys.C, Keys.D, Keys.E, Keys.F, Keys.Left, Keys.Left, Keys.Delete, Keys.Right, Keys.Back)
        Assert.Equal("c1 d1", Obsah(ed))
        ' Back at the start and Delete at the end change nothing, so only the first Delete and the
        ' last Back remove notes.
        Klavesy(ed, Keys.Home, Keys.Delete, Keys.Back, Keys.End, Keys.Delete, Keys.Back)
        Assert.Equal("", Obsah(ed))
    End Sub

    <Fact>
    Sub Upravy_VyskaADelka()
        Dim ed = NovyEditor()
        ' Trace: Down, Up, Up turn c into d and Add makes it 1.5; Up leaves sh and the rest
        ' unchanged; NumPad1 gives 4 and NumPad4 gives 0.5, which Subtract cannot lower further.
        Klavesy(ed, Keys.C, Keys.Shift Or Keys.H, Keys.Space, Keys.Home, Keys.Down, Keys.Up, Keys.Up, Keys.Add,
                Keys.Right, Keys.Up, Keys.NumPad1, Keys.Add, Keys.Right, Keys.Up, Keys.NumPad4, Keys.Subtract)
        Assert.Equal("d1.5 sh4.5 p0.5", Obsah(ed))
        ' After the last element the keys set the length of what is typed next.
        Klavesy(ed, Keys.End, Keys.NumPad2, Keys.Add, Keys.D, Keys.NumPad3, Keys.Subtract, Keys.Space)
        Assert.Equal("d1.5 sh4.5 p0.5 d2.5 p0.5", Obsah(ed))
    End Sub

    <Fact>
    Sub Takt_MenuPrepinaTaktAZnacku()
        Dim ed = NovyEditor()
        ed.miT3.PerformClick()
        Assert.Equal(3, ed.takt)
        Assert.True(ed.miT3.Checked And Not ed.miT4.Checked)
        ed.miT5.PerformClick()
        Assert.Equal(5, ed.takt)
        Assert.True(ed.miT5.Checked And Not ed.miT3.Checked)
    End Sub

    <Fact>
    Sub Kresleni_PomlkaPresTaktovouCaru()
        Dim ed = NovyEditor()
        ' Three quarter notes from x 75 (after clef and time signature), then a half rest.
        Klavesy(ed, Keys.C, Keys.C, Keys.C, Keys.NumPad2, Keys.Space, Keys.Left)
        Dim bmp = Vykresli(ed)
        ' After Left the marker lies on the rest, starting at 75 + 3 × 50 = 225, since a quarter
        ' note is 10 + 40 × 1 wide.
        Assert.Equal(130, SirkaZnacky(bmp, 225))
        ' A black pixel on the staff line at x 280, inside the rest's span, is the bar line drawn
        ' through it.
        Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(280, 55).ToArgb())
    End Sub

    <Fact>
    Sub Kresleni_NotaPresTaktovouCaruMaLegato()
        Dim ed = NovyEditor()
        ' A quarter note, then a whole note of the upper octave split 3 + 1 at the bar line, from
        ' x 125 to 335; its tie arcs above the staff.
        Klavesy(ed, Keys.C, Keys.NumPad1, Keys.Shift Or Keys.E)
        Dim bmp = Vykresli(ed)
        ' Range(125, 190) covers x 125 to 314, and any non-white pixel on row 10 above the staff
        ' is the tie.
        Assert.Contains(Enumerable.Range(125, 190), Function(x) bmp.GetPixel(x, 10).ToArgb() <> Color.White.ToArgb())
        Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(260, 55).ToArgb())
    End Sub

    <Fact>
    Sub Kresleni_OdrolovanyCelyTaktNezacinaTaktovouCarou()
        Dim ed = NovyEditor()
        ' Seven quarter notes scroll the first four, one whole bar, off the left edge; the last
        ' three follow from x 0 without a bar line, and the marker is after them at x 150.
        Klavesy(ed, Keys.C, Keys.C, Keys.C, Keys.C, Keys.C, Keys.C, Keys.C)
        Dim bmp = Vykresli(ed)
        ' A white pixel at x 5 on the staff line shows that no bar line opens the scrolled view.
        Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(5, 55).ToArgb())
        Assert.Equal(20, SirkaZnacky(bmp, 150))
    End Sub

    <Fact>
    Sub Ulozeni_ZapiseXmlSTeckouAOtevreSeStejne()
        Dim puvodni = Thread.CurrentThread.CurrentCulture
        ' cs-CZ uses a comma as its decimal separator, so the XML must still show "1.5"; the
        ' Finally restores the culture for the other tests.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("cs-CZ")
        Try
            Dim cesta = Soubor("<skladba takt=""4/4""/>")
            Dim ed As New frmEditor
            ed.OpenFile(cesta)
            ed.miT3.PerformClick()
            ' Trace: NumPad3 and Add set 1.5, C and Shift+F insert C and f, Up at the end changes
            ' nothing and Space adds a rest of 1.5.
            Klavesy(ed, Keys.NumPad3, Keys.Add, Keys.C, Keys.Shift Or Keys.F, Keys.Up, Keys.Space)
            ed.SaveFile()
            Dim xml = File.ReadAllText(cesta)
            ' Upper-case pitch names stand for the lower octave and lower-case names for the upper
            ' one.
            Assert.Contains("<skladba takt=""3/4""><nota delka=""1.5"" vyska=""C"" /><nota delka=""1.5"" vyska=""f"" /><pomlka delka=""1.5"" /></skladba>", xml)
            Dim znovu As New frmEditor
            znovu.OpenFile(cesta)
            Assert.Equal(3, znovu.takt)
            Assert.True(znovu.miT3.Checked)
            Assert.Equal(Obsah(ed), Obsah(znovu))
        Finally
            Thread.CurrentThread.CurrentCulture = puvodni
        End Try
    End Sub

    <Fact>
    Sub Otevreni_OdmitneNeznamyTaktIZnacku()
        ' ThrowsAny accepts any exception type, so only the rejection of an unknown time signature
        ' or element is checked.
        Assert.ThrowsAny(Of Exception)(Sub() Call New frmEditor().OpenFile(Soubor("<skladba takt=""6/4""/>")))
        Assert.ThrowsAny(Of Exception)(Sub() Call New frmEditor().OpenFile(Soubor("<skladba takt=""4/4""><akord delka=""1""/></skladba>")))
    End Sub

    <Fact>
    Sub Ulozeni_PtaSeNaJmenoJenUNoveSkladby()
        Dim ed = NovyEditor()
        ' An unnamed song opens a modal window on saving, and Cancel leaves it unsaved.
        Assert.Equal("DialogForm", Odpovez(Sub() ed.UložitToolStripMenuItem.PerformClick(), DialogResult.Cancel))
        Dim cesta = Soubor("<skladba takt=""5/4""/>")
        ed.OpenFile(cesta)
        Klavesy(ed, Keys.G)
        ' Once a file is opened, saving writes to that path straight away, so no modal window
        ' appears and Odpovez returns Nothing.
        Assert.Null(Odpovez(Sub() ed.UložitToolStripMenuItem.PerformClick(), DialogResult.Cancel))
        Assert.Contains("<nota delka=""1"" vyska=""G"" />", File.ReadAllText(cesta))
    End Sub

    <Fact>
    Sub Zavreni_PtaSeAAnoUlozi()
        Dim cesta = Soubor("<skladba takt=""4/4""/>")
        Dim hlavni As New frmMain
        hlavni.Show()
        Dim ed As New frmEditor With {.MdiParent = hlavni}
        ed.OpenFile(cesta)
        ed.Show()
        Klavesy(ed, Keys.A)
        ' Closing an editor with unsaved changes asks in a message box, and Yes writes the notes
        ' to the opened file before it closes.
        Assert.Equal("MessageBoxForm", Odpovez(Sub() ed.Close(), DialogResult.Yes))
        Assert.Contains("<nota delka=""1"" vyska=""A"" />", File.ReadAllText(cesta))
    End Sub
End Class
