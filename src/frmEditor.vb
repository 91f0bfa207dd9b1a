''' <summary>
''' Edits one line of music made of notes and rests, kept in order in radek, and draws it as a staff
''' on PictureBox1. Key presses caught by KeyCatcher insert, delete and reshape elements at
''' cursorPos, then reset the scroll bar and repaint. The paint handler starts at the element chosen
''' by HScrollBar1.Value and uses takt, the beats per bar, to split elements across bar lines.
''' OpenFile and SaveFile read and write the same XML shape, a skladba root with a takt attribute
''' and nota or pomlka children, and currentFile ties them to the save menu items.
''' </summary>
Public Class frmEditor
    ''' <summary>
    ''' Elements in playing order; each one's delka is its length in beats, the same unit as takt.
    ''' </summary>
    Public radek As New List(Of lineObject)
    ''' <summary>
    ''' Beats per bar; only 3, 4 and 5 are set by the code, and the paint handler has a
    ''' time-signature image only for those.
    ''' </summary>
    Public takt As Integer = 5
    ''' <summary>
    ''' An empty string means the line has no file yet, so Save falls through to Save As.
    ''' </summary>
    Private currentFile As String = ""
    ''' <summary>
    ''' Index of the element under the cursor, from 0 to radek.Count; Count means after the last
    ''' element, where new elements are appended and length keys change the length for new elements.
    ''' </summary>
    Dim cursorPos As Integer = 0

    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' Recomputed on every paint so the scroll range follows edits; an empty list still gets a
        ' maximum of 0 rather than -1.
        HScrollBar1.Maximum = Math.Max(radek.Count - 1, 0)
        With e.Graphics()
            .Clear(Color.White)
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            Dim x As Integer = 0
            Dim dobyVTaktu As Single = 0
            ' The clef is drawn only while the first element is scrolled into view, and it pushes
            ' the drawing start 40 pixels right.
            If HScrollBar1.Value < 1 Then
                .DrawImage(My.Resources.klic, x + 5, 24, 31, 84)
                x += 40
            End If
            If HScrollBar1.Value < 2 Then
                Select Case takt
                    Case 3
                        .DrawImage(My.Resources.takt_3, x, 50, 16, 40)
                    Case 4
                        .DrawImage(My.Resources.takt_4, x, 50, 16, 40)
                    Case 5
                        .DrawImage(My.Resources.takt_5, x, 50, 16, 40)
                End Select
                x += 35
            End If
            ' Sums the lengths of the hidden elements so the first visible one starts at the right
            ' place inside its bar.
            For No As Integer = 0 To HScrollBar1.Value - 1 Step 1
                dobyVTaktu += radek(No).delka
            Next
            ' This reduces the beats before the first visible element to an offset inside the
            ' current bar. For example, with takt 4 and 9.5 beats, the offset is 1.5, and with 8
            ' beats it is 0.
            Do While dobyVTaktu >= takt
                dobyVTaktu -= takt
            Loop
            For No As Integer = HScrollBar1.Value To radek.Count - 1 Step 1
                Dim delka As Single = radek(No).delka
                ' The element's left edge, kept for the tie arc and the cursor underline after x
                ' has moved past the element.
                Dim cX As Integer = x
                Dim vys As VyskaTonu
                If radek(No).GetType() Is GetType(Nota) Then
                    vys = DirectCast(radek(No), Nota).vyska
                    Dim pocetnot As Integer = 0
                    ' A note that reaches or crosses the bar end is drawn in pieces. With takt 4,
                    ' an offset of 3 and a length of 2: one beat is drawn, a bar line follows, and
                    ' the remaining beat is drawn in the next bar, leaving the offset at 1.
                    While dobyVTaktu + delka >= takt
                        x += Nota.Draw(e.Graphics, x, 50, vys, takt - dobyVTaktu, pocetnot)
                        delka -= (takt - dobyVTaktu)
                        dobyVTaktu = 0
                        .DrawLine(Pens.Black, x + 5, 50, x + 5, 90)
                        x += 30
                    End While
                    ' When the note ended exactly on a bar line, the remaining length is 0 and
                    ' nothing more is drawn.
                    If delka > 0 Then
                        x += Nota.Draw(e.Graphics, x, 50, vys, delka, pocetnot)
                        dobyVTaktu += delka
                    End If
                    ' pocetnot is handed to each Nota.Draw call; if it comes back above 1, the
                    ' note was drawn in several pieces and an arc joins them, above the staff for
                    ' pitches above h and below it otherwise.
                    If pocetnot > 1 Then
                        If vys > VyskaTonu.h Then
                            .DrawArc(Pens.Black, cX, 10, x - cX - 20, 40, 180, 180)
                        Else
                            .DrawArc(Pens.Black, cX, 90, x - cX - 20, 40, 180, -180)
                        End If
                    End If
                ElseIf radek(No).GetType() Is GetType(Pomlka) Then
                    ' Rests split at bar lines the same way as notes, but their pieces are not
                    ' joined by an arc.
                    While dobyVTaktu + delka >= takt
                        x += Pomlka.Draw(e.Graphics, x, 50, takt - dobyVTaktu)
                        delka -= (takt - dobyVTaktu)
                        dobyVTaktu = 0
                        .DrawLine(Pens.Black, x + 5, 50, x + 5, 90)
                        x += 30
                    End While
                    If delka > 0 Then
                        x += Pomlka.Draw(e.Graphics, x, 50, delka)
                        dobyVTaktu += delka
                    End If
                End If
                ' Underlines the element under the cursor across the full width it took, including
                ' any bar lines inside it.
                If No = cursorPos Then
                    .FillRectangle(Brushes.Blue, cX, 110, x - cX, 5)
                End If
                ' Stops once drawing passes the visible width; later elements are reached by
                ' scrolling.
                If x > PictureBox1.ClientSize.Width Then
                    Exit For
                End If
            Next

            ' With the cursor after the last element, a short underline marks the append point
            ' just past the last drawn element.
            If cursorPos = radek.Count Then
                .FillRectangle(Brushes.Blue, x, 110, 20, 5)
            End If

            ' The five staff lines are drawn last, over the symbols, at y 50 to 90 with 10 pixels
            ' between them.
            For k As Integer = 0 To 4 Step 1
                .DrawLine(Pens.Black, 0, 50 + k * 10, Me.ClientSize.Width, 50 + k * 10)
            Next
        End With
    End Sub

    Public Sub OpenFile(ByVal filename As String)
        currentFile = filename
        Dim xdok As New Xml.XmlDocument
        ' With no resolver, the document cannot pull in external resources while loading.
        xdok.XmlResolver = Nothing
        xdok.Load(filename)
        ' The takt attribute must be exactly 3/4, 4/4 or 5/4; any other text stops the load with
        ' an exception before any element is read.
        Dim taktText As String = xdok.SelectSingleNode("/skladba").Attributes.ItemOf("takt").Value
        If taktText = "3/4" Then
            takt = 3
            miT3.Checked = True
        ElseIf taktText = "4/4" Then
            takt = 4
            miT4.Checked = True
        ElseIf taktText = "5/4" Then
            takt = 5
            miT5.Checked = True
        Else
            Throw New Exception("Takt určený v souboru neexistuje.")
        End If
        ' Children are appended to radek in document order, which is the order SaveFile writes
        ' them in; any element other than nota or pomlka aborts the load.
        For Each xn As Xml.XmlNode In xdok.SelectSingleNode("/skladba").ChildNodes
            Select Case xn.Name
                Case "nota"
                    Dim delka As String = xn.Attributes.ItemOf("delka").Value
                    Dim vyska As String = xn.Attributes.ItemOf("vyska").Value
                    radek.Add(New Nota(delka, vyska))
                Case "pomlka"
                    Dim delka As String = xn.Attributes.ItemOf("delka").Value
                    radek.Add(New Pomlka(delka))
                Case Else
                    Throw New Exception("Notová značka daného typu není podporována!")
            End Select
        Next
        xdok = Nothing
    End Sub

    ''' <summary>
    ''' Each of the three time-signature handlers sets takt, checks only its own menu item and
    ''' repaints; element lengths stay as they are and are divided into bars again on the next
    ''' paint.
    ''' </summary>
    Private Sub miT3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miT3.Click
        takt = 3
        miT3.Checked = True
        miT4.Checked = False
        miT5.Checked = False
        PictureBox1.Invalidate()
    End Sub

    Private Sub miT4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miT4.Click
        takt = 4
        miT3.Checked = False
        miT4.Checked = True
        miT5.Checked = False
        PictureBox1.Invalidate()
    End Sub

    Private Sub miT5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miT5.Click
        takt = 5
        miT3.Checked = False
        miT4.Checked = False
        miT5.Checked = True
        PictureBox1.Invalidate()
    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        ' The paint handler reads HScrollBar1.Value itself, so a repaint is all that scrolling
        ' needs.
        PictureBox1.Invalidate()
    End Sub

    Private Sub KeyCatcher_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeyCatcher.KeyDown
        ' Static keeps the length for new notes and rests between key presses, starting at 1 beat.
        Static novaDelka As Single = 1
        Select Case e.KeyCode
            Case Keys.C 'C
                ' Holding Shift adds 12 to the pitch value of the inserted note.
                radek.Insert(cursorPos, New Nota(novaDelka, VyskaTonu.c + IIf(e.Shift, 12, 0)))
                cursorPos += 1
            Case Keys.D 'D
                radek.Insert(cursorPos, New Nota(novaDelka, VyskaTonu.d + IIf(e.Shift, 12, 0)))
                cursorPos += 1
            Case Keys.E 'E
                radek.Insert(cursorPos, New Nota(novaDelka, VyskaTonu.e + IIf(e.Shift, 12, 0)))
                cursorPos += 1
            Case Keys.F 'F
                radek.Insert(cursorPos, New Nota(novaDelka, VyskaTonu.f + IIf(e.Shift, 12, 0)))
                cursorPos += 1
            Case Keys.G 'G
                radek.Insert(cursorPos, New Nota(novaDelka, VyskaTonu.g + IIf(e.Shift, 12, 0)))
                cursorPos += 1
            Case Keys.A 'A
                radek.Insert(cursorPos, New Nota(novaDelka, VyskaTonu.a + IIf(e.Shift, 12, 0)))
                cursorPos += 1
            Case Keys.H 'H
                radek.Insert(cursorPos, New Nota(novaDelka, VyskaTonu.h + IIf(e.Shift, 12, 0)))
                cursorPos += 1
            ' Delete removes the element under the cursor; the cursor stays put and so lands on
            ' the element that followed.
            Case Keys.Delete 'Del
                If cursorPos < radek.Count Then
                    radek.RemoveAt(cursorPos)
                End If
            Case Keys.Back 'Backspace
                If cursorPos > 0 Then
                    radek.RemoveAt(cursorPos - 1)
                    cursorPos -= 1
                End If
            ' Works on the element under the cursor or, at the end of the line, on the length for
            ' new elements; 0.5 beats is the floor, so 1 goes to 0.5 and then stops.
            Case Keys.Subtract ' -
                If cursorPos < radek.Count AndAlso radek(cursorPos).delka > 0.5 Then
                    radek(cursorPos).SetDelka(radek(cursorPos).delka - 0.5)
                End If
                If cursorPos = radek.Count AndAlso novaDelka > 0.5 Then
                    novaDelka -= 0.5
                End If
            Case Keys.Add ' +
                ' The ceiling is 10 beats: 9.5 becomes 10 and a further press changes nothing.
                If cursorPos < radek.Count AndAlso radek(cursorPos).delka < 10 Then
                    radek(cursorPos).SetDelka(radek(cursorPos).delka + 0.5)
                End If
                If cursorPos = radek.Count AndAlso novaDelka < 10 Then
                    novaDelka += 0.5
                End If
            Case Keys.Up '↑ 
                ' Pitch steps one value at a time between VyskaTonu.c and VyskaTonu.sh; rests are
                ' skipped.
                If cursorPos < radek.Count AndAlso radek(cursorPos).GetType() Is GetType(Nota) AndAlso DirectCast(radek(cursorPos), Nota).vyska < VyskaTonu.sh Then
                    DirectCast(radek(cursorPos), Nota).SetVyska(DirectCast(radek(cursorPos), Nota).vyska + 1)
                End If
            Case Keys.Down '↓
                If cursorPos < radek.Count AndAlso radek(cursorPos).GetType() Is GetType(Nota) AndAlso DirectCast(radek(cursorPos), Nota).vyska > VyskaTonu.c Then
                    DirectCast(radek(cursorPos), Nota).SetVyska(DirectCast(radek(cursorPos), Nota).vyska - 1)
                End If
            Case Keys.Left '←
                If cursorPos > 0 Then
                    cursorPos -= 1
                End If
            Case Keys.Right '→
                If cursorPos < radek.Count Then
                    cursorPos += 1
                End If
            Case Keys.Home 'Home
                cursorPos = 0
            Case Keys.End 'End
                cursorPos = radek.Count
            Case Keys.Space ' Mezerník (pomlka)
                radek.Insert(cursorPos, New Pomlka(novaDelka))
                cursorPos += 1
            ' The numeric keypad keys 1 to 4 set lengths of 4, 2, 1 and 0.5 beats, on the element
            ' under the cursor or, at the end of the line, for new elements.
            Case Keys.NumPad1 ' 1
                If cursorPos < radek.Count Then
                    radek(cursorPos).SetDelka(4)
                End If
                If cursorPos = radek.Count Then
                    novaDelka = 4
                End If
            Case Keys.NumPad2 ' 2
                If cursorPos < radek.Count Then
                    radek(cursorPos).SetDelka(2)
                End If
                If cursorPos = radek.Count Then
                    novaDelka = 2
                End If
            Case Keys.NumPad3 '3
                If cursorPos < radek.Count Then
                    radek(cursorPos).SetDelka(1)
                End If
                If cursorPos = radek.Count Then
                    novaDelka = 1
                End If
            Case Keys.NumPad4 '4
                If cursorPos < radek.Count Then
                    radek(cursorPos).SetDelka(0.5)
                End If
                If cursorPos = radek.Count Then
                    novaDelka = 0.5
                End If
        End Select
        HScrollBar1.Maximum = Math.Max(radek.Count - 1, 0)
        ' Scrolls so the first drawn element sits three places before the cursor, clamped at 0;
        ' since cursorPos is at most Count, the value never passes the maximum set just above.
        HScrollBar1.Value = Math.Max(cursorPos - 3, 0)
        PictureBox1.Invalidate()
    End Sub

    Private Sub UložitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UložitToolStripMenuItem.Click
        ' A line that was never opened or saved goes through the Save As dialog instead.
        If currentFile = "" Then
            UložitjakoToolStripMenuItem_Click(Nothing, Nothing)
        Else
            SaveFile()
        End If
    End Sub

    Private Sub UložitjakoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UložitjakoToolStripMenuItem.Click
        ' currentFile changes only when the dialog is confirmed, so cancelling leaves the old
        ' target as it was.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            currentFile = SaveFileDialog1.FileName
            SaveFile()
        End If
    End Sub

    Public Sub SaveFile()
        ' The file is overwritten from scratch on every save.
        Dim x As New Xml.XmlTextWriter(currentFile, Nothing)
        x.WriteStartDocument()
        x.WriteStartElement("skladba")
        Select Case takt
            Case 3
                x.WriteAttributeString("takt", "3/4")
            Case 4
                x.WriteAttributeString("takt", "4/4")
            Case 5
                x.WriteAttributeString("takt", "5/4")
        End Select
        For i As Integer = 0 To radek.Count - 1
            If radek(i).GetType() Is GetType(Nota) Then
                x.WriteStartElement("nota")
                ' The period replaces any comma that the current culture's decimal separator puts
                ' in, so the attribute has one format no matter where the file is saved.
                x.WriteAttributeString("delka", radek(i).delka.ToString().Replace(",", "."))
                Dim vyska As String = ""
                ' The lower octave is written with capitalised names and the upper one, the
                ' s-prefixed values, in lower case.
                Select Case DirectCast(radek(i), Nota).vyska
                    Case VyskaTonu.c
                        vyska = "C"
                    Case VyskaTonu.cis
                        vyska = "Cis"
                    Case VyskaTonu.d
                        vyska = "D"
                    Case VyskaTonu.dis
                        vyska = "Dis"
                    Case VyskaTonu.e
                        vyska = "E"
                    Case VyskaTonu.f
                        vyska = "F"
                    Case VyskaTonu.fis
                        vyska = "Fis"
                    Case VyskaTonu.g
                        vyska = "G"
                    Case VyskaTonu.gis
                        vyska = "Gis"
                    Case VyskaTonu.a
                        vyska = "A"
                    Case VyskaTonu.ais
                        vyska = "Ais"
                    Case VyskaTonu.h
                        vyska = "H"
                    Case VyskaTonu.sc
                        vyska = "c"
                    Case VyskaTonu.scis
                        vyska = "cis"
                    Case VyskaTonu.sd
                        vyska = "d"
                    Case VyskaTonu.sdis
                        vyska = "dis"
                    Case VyskaTonu.se
                        vyska = "e"
                    Case VyskaTonu.sf
                        vyska = "f"
                    Case VyskaTonu.sfis
                        vyska = "fis"
                    Case VyskaTonu.sg
                        vyska = "g"
                    Case VyskaTonu.sgis
                        vyska = "gis"
                    Case VyskaTonu.sa
                        vyska = "a"
                    Case VyskaTonu.sais
                        vyska = "ais"
                    Case VyskaTonu.sh
                        vyska = "h"
                End Select
                x.WriteAttributeString("vyska", vyska)

                x.WriteEndElement()
            Else
                x.WriteStartElement("pomlka")
                x.WriteAttributeString("delka", radek(i).delka.ToString().Replace(",", "."))
                x.WriteEndElement()
            End If
        Next
        ' WriteEndDocument closes the still-open skladba element before the writer is flushed and
        ' closed.
        x.WriteEndDocument()
        x.Flush()
        x.Close()
    End Sub

    Private Sub frmEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The question is asked on every close, whether or not anything changed; the close itself
        ' is not cancelled in either case.
        If MsgBox("Chcete uložit změny v souboru " + Me.Text + "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            UložitToolStripMenuItem_Click(Nothing, Nothing)
        End If
    End Sub
End Class
