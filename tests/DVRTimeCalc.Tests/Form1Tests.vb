''' <summary>
''' Checks what Form1 shows and does once loaded on default settings: the starting panel, combo
''' defaults and blank results, dragging the form by its title label, owner-drawn selection colours
''' and list widening, and digit-only text boxes. Each test resets settings and shows a fresh form
''' through the shared helpers. It drives the form by calling each control's protected On… method
''' through Raise. It closes the form in Finally so that a failed assertion still leaves no window
''' open for the next test.
''' </summary>
Public Class Form1Tests

    <Fact>
    Sub StartShowsPanel2WithDefaultSelectionsAndBlankResults()
        ResetSettings()
        Dim form As Form1 = ShowForm1()
        Try
            Assert.True(form.Panel2.Visible)
            For Each panel As Panel In {form.pnlCorrectedTime, form.pnlDVRTime, form.pnlFootageTime, form.pnlStorage, form.PnlAbout, form.pnlRetension}
                Assert.False(panel.Visible)
            Next
            Assert.Equal(ComboBoxStyle.DropDownList, form.ComboBox5.DropDownStyle)
            ' Defaults are fixed by position, so reordering the items of any of these combos
            ' changes the index this test must expect.
            Assert.Equal({1, 3, 0, 0}, {form.ComboBox1.SelectedIndex, form.ComboBox2.SelectedIndex, form.ComboBox3.SelectedIndex, form.ComboBox4.SelectedIndex})
            For Each label As Label In {form.Label8, form.Label9, form.Label30, form.Label48, form.Label50, form.Label58, form.Label59, form.Label60, form.Label61, form.Label62, form.Label64, form.Label67}
                Assert.Equal("", label.Text)
            Next
            Assert.False(form.Button14.Enabled)
            Assert.False(form.ListBox1.Visible)
            Assert.False(form.ListBox2.Visible)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Sub DraggingTitleLabelMovesTheFormWithTheSameGrabPoint()
        ResetSettings()
        Dim form As Form1 = ShowForm1()
        Try
            Dim start As Point = form.Location
            ' Both the cursor and the event coordinates are set, so the test holds whichever of
            ' the two Form1 reads.
            Cursor.Position = New Point(start.X + 20, start.Y + 10)
            Raise(form.TitleLabel, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 20, 10, 0))
            Cursor.Position = New Point(start.X + 50, start.Y + 25)
            Raise(form.TitleLabel, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 50, 25, 0))
            ' The cursor moved by (30, 15) from the grab point, so the form must move by exactly
            ' that amount and keep the same point under the cursor.
            Assert.Equal(New Point(start.X + 30, start.Y + 15), form.Location)

            Raise(form.TitleLabel, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 50, 25, 0))
            Cursor.Position = New Point(start.X + 90, start.Y + 90)
            ' After the button is released, further moves must leave the form where the drag
            ' ended.
            Raise(form.TitleLabel, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 90, 90, 0))
            Assert.Equal(New Point(start.X + 30, start.Y + 15), form.Location)
        Finally
            form.Close()
        End Try
    End Sub

    ''' <summary>Draws item 0 of a list or combo box as selected and returns the colour of its right end.</summary>
    Private Function DrawSelected(ByVal box As Control) As Color
        Using canvas As New Bitmap(300, 20), g As Graphics = Graphics.FromImage(canvas)
            ' The item rectangle covers the whole bitmap, so the pixel read near its right end
            ' shows whether the selection fill spans the full width rather than only the text.
            Raise(box, "OnDrawItem", New DrawItemEventArgs(g, box.Font, New Rectangle(0, 0, 300, 20), 0, DrawItemState.Selected, Color.Black, Color.White))
            Return canvas.GetPixel(290, 10)
        End Using
    End Function

    <Fact>
    Sub OwnerDrawnItemsFillTheSelectionAndWidenTheList()
        ResetSettings()
        Dim form As Form1 = ShowForm1()
        Try
            Assert.Equal(Color.Tomato.ToArgb(), DrawSelected(form.ComboBox4).ToArgb())
            ' The list starts empty, and item 0 must exist before it can be drawn.
            form.ListBox1.Items.Add("x")
            Assert.Equal(Color.SeaGreen.ToArgb(), DrawSelected(form.ListBox1).ToArgb())
            ' Eighty W characters are far wider than 300 pixels, so drawing this item must raise
            ' HorizontalExtent for a scroll bar to appear.
            form.ListBox1.Items(0) = New String("W"c, 80)
            DrawSelected(form.ListBox1)
            Assert.True(form.ListBox1.HorizontalExtent > 300)

            ' The item height starts at 1, so the assertion only passes if the measure handler
            ' sets it to the font height.
            Dim e As New MeasureItemEventArgs(form.CreateGraphics(), 0, 1)
            Raise(form.ListBox1, "OnMeasureItem", e)
            Assert.Equal(form.ListBox1.Font.Height, e.ItemHeight)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Sub NumberOnlyBoxesRefuseAnyCharacterButDigitsAndEditingKeys()
        ResetSettings()
        Dim form As Form1 = ShowForm1()
        Try
            For Each box As TextBox In {form.TextBox2, form.TextBox20}
                ' Covers a letter, a decimal point, a digit and Backspace; only the last two may
                ' pass.
                For Each key As Char In {"a"c, "."c, "5"c, ControlChars.Back}
                    Dim e As New KeyPressEventArgs(key)
                    Raise(box, "OnKeyPress", e)
                    Assert.Equal(Not (Char.IsDigit(key) OrElse key = ControlChars.Back), e.Handled)
                Next
            Next
        Finally
            form.Close()
        End Try
    End Sub

End Class
