' A modal dialog that edits the font, text color and background color of one of two rich text
' boxes on Form2, chosen by the window's Text ("Lyrics font" or "Biography font"). Load fills the
' two owner-drawn color combo boxes and the family list, then preselects the values held in
' My.Settings and Form2's current font size. Every selection change ends in ShowSample, which
' builds the preview in Label1. Label1 is the shared state: on closing, its font and colors are
' copied to Form2 unless savesettings is False, and only Button2 sets it False.
Imports System.Drawing.Drawing2D
Public Class fontcolordialog
    ''' <summary>
    ''' Set True on Load, so closing through the title bar saves just as Button1 does; only Button2
    ''' turns it off before closing.
    ''' </summary>
    Public savesettings As Boolean

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ShowSample()
    End Sub

    ''' <summary>
    ''' Comparison for List.Sort that orders colors by hue, then saturation, then brightness. Black
    ''' (hue 0, saturation 0, brightness 0) sorts before White (hue 0, saturation 0, brightness 1),
    ''' and both sort before Red (hue 0, saturation 1), so grays gather at the start of the list.
    ''' </summary>
    Private Function SortColors(ByVal x As Color, ByVal y As Color) As Integer
        Dim hueXY As Integer = x.GetHue.CompareTo(y.GetHue)
        Dim satXY As Integer = x.GetSaturation.CompareTo(y.GetSaturation)
        Dim brightXY As Integer = x.GetBrightness.CompareTo(y.GetBrightness)
        If hueXY <> 0 Then Return hueXY
        If satXY <> 0 Then Return satXY
        If brightXY <> 0 Then Return brightXY
        Return 0
    End Function

    ''' <summary>
    ''' Owner-draw handler that paints each color as a swatch, a black frame and the color's name.
    ''' With a 16-pixel item height the swatch is 16 by 11 at x=2, the frame is 18 by 13 and the
    ''' name starts at x=21.
    ''' </summary>
    Private Sub ComboBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox1.DrawItem
        Dim rc As Rectangle
        Dim c As Color
        Dim br As Brush

        e.DrawBackground()
        e.DrawFocusRectangle()

        ' Index is -1 when the edit box has no item to show, so only the background is painted.
        If e.Index >= 0 Then
            c = CType(DirectCast(sender, ComboBox).Items(e.Index), Color)

            rc = New Rectangle(2, e.Bounds.Top + 2, e.Bounds.Height, e.Bounds.Height - 5)
            br = Brushes.White

            e.DrawBackground()
            e.DrawFocusRectangle()

            ' State is a set of flags: a selected item gets white text whatever flags come with it,
            ' and so does the edit box drawn alone.
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected OrElse e.State = DrawItemState.ComboBoxEdit Then
                br = Brushes.White
            Else
                br = Brushes.Black
            End If

            Using swatchpen As New Pen(c), swatchbrush As New SolidBrush(c)
                e.Graphics.DrawRectangle(swatchpen, rc)
                e.Graphics.FillRectangle(swatchbrush, rc)
            End Using
            ' Grows the rectangle by one pixel on each side so the black frame sits just outside
            ' the colored swatch.
            rc.Inflate(1, 1)
            e.Graphics.DrawRectangle(Pens.Black, rc)
            ' The name is centred vertically with integer division: a 16-pixel row and a 13-pixel
            ' font give an offset of 1 from the item's top.
            e.Graphics.DrawString(c.Name, _
                                  DirectCast(sender, ComboBox).Font, br, _
                                  e.Bounds.Height + 5, _
                                  ((e.Bounds.Height - DirectCast(sender, ComboBox).Font.Height) \ 2) + _
                                  e.Bounds.Top)
        End If
    End Sub

    ''' <summary>
    ''' The copy runs only when the title exactly matches one of the two names; any other title
    ''' copies nothing.
    ''' </summary>
    Private Sub fontcolordialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If savesettings = False Then Exit Sub
        If savesettings = True Then
            If Text = "Lyrics font" Then
                Form2.RichTextBox1.BackColor = Label1.BackColor
                Form2.RichTextBox1.ForeColor = Label1.ForeColor
                Form2.RichTextBox1.Font = Label1.Font
            End If
            If Text = "Biography font" Then
                Form2.RichTextBox2.BackColor = Label1.BackColor
                Form2.RichTextBox2.ForeColor = Label1.ForeColor
                Form2.RichTextBox2.Font = Label1.Font
            End If
        End If
    End Sub

    Private Sub fontcolordialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        savesettings = True
        ' Get all of the web colors.
        Dim web_colors As New List(Of Color)
        ' Enumerating KnownColor yields system colors and Transparent as well, and both are
        ' filtered out, so the list keeps only named colors that are not system colors.
        For Each color_name As String In _
                [Enum].GetNames(GetType(System.Drawing.KnownColor))
            Dim c As Color = Color.FromName(color_name)
            If Not c.IsSystemColor AndAlso _
               c <> Color.Transparent _
            Then _
                web_colors.Add(c)
        Next color_name

        ' Sort.
        web_colors.Sort(AddressOf SortColors)

        ' Display the colors.
        Dim color_name_to_select As String = ""
        If Text = "Lyrics font" Then
            color_name_to_select = My.Settings.lyricscolor.Name
        End If
        If Text = "Biography font" Then
            color_name_to_select = My.Settings.biocolor.Name
        End If
        ' Selection is matched by Color.Name, so a saved color with no known name selects nothing.
        ' Setting SelectedIndex here raises SelectedIndexChanged, and ShowSample then exits at
        ' once because ListBox1 is still empty.
        Dim i As Integer = 0
        For Each c As Color In web_colors
            ComboBox1.Items.Add(c)
            If c.Name = color_name_to_select Then ComboBox1.SelectedIndex = i
            i += 1
        Next c
        If Text = "Lyrics font" Then
            color_name_to_select = My.Settings.lyricsbackcolor.Name
        End If
        If Text = "Biography font" Then
            color_name_to_select = My.Settings.biobackcolor.Name
        End If
        i = 0
        For Each c As Color In web_colors
            ComboBox2.Items.Add(c)
            If c.Name = color_name_to_select Then ComboBox2.SelectedIndex = i
            i += 1
        Next c

        If Text = "Lyrics font" Then color_name_to_select = My.Settings.lyricsfont.Name
        If Text = "Biography font" Then color_name_to_select = My.Settings.biofont.Name
        i = 0
        ' Unlike the color lists, ListBox1 has items by the time a family matches, so this
        ' selection already runs ShowSample with a partial family list.
        For Each ff As FontFamily In FontFamily.Families
            ListBox1.Items.Add(ff.Name)
            If ff.Name = color_name_to_select Then ListBox1.SelectedIndex = i
            i = i + 1
        Next ff
        ' Starts from the dialog's own font size, which the current size of the target box then
        ' replaces.
        Label7.Text = Me.Font.Size
        If Text = "Lyrics font" Then Label7.Text = Form2.RichTextBox1.Font.Size
        If Text = "Biography font" Then Label7.Text = Form2.RichTextBox2.Font.Size
        i = 0
        For i = 0 To ListBox2.Items.Count - 1
            ' CInt rounds the size to a whole number, so a size of 11.25 looks for the item 11. A
            ' match raises ListBox2_SelectedIndexChanged, which rewrites Label7 from the list
            ' item; with no match, Label7 keeps the exact size and the list stays unselected.
            If ListBox2.Items.Item(i) = Math.Round(CInt(Label7.Text), 0) Then ListBox2.SelectedIndex = i : Exit For
        Next
        If Text = "Lyrics font" Then
            ' At most one of the style tests holds, so Label8 names the saved style. ShowSample may
            ' replace this text again.
            If My.Settings.lyricsfont.Bold = True AndAlso My.Settings.lyricsfont.Italic = True Then Label8.Text = "Bold Italic"
            If My.Settings.lyricsfont.Bold = True AndAlso My.Settings.lyricsfont.Italic = False Then Label8.Text = "Bold"
            If My.Settings.lyricsfont.Italic = True AndAlso My.Settings.lyricsfont.Bold = False Then Label8.Text = "Italic"
            If My.Settings.lyricsfont.Style = FontStyle.Regular Then Label8.Text = "Regular"
            If My.Settings.lyricsfont.Underline = True Then chkUnderline.Checked = True
            If My.Settings.lyricsfont.Strikeout = True Then chkStrikeout.Checked = True
        End If
        If Text = "Biography font" Then
            If My.Settings.biofont.Bold = True AndAlso My.Settings.biofont.Italic = True Then Label8.Text = "Bold Italic"
            If My.Settings.biofont.Bold = True AndAlso My.Settings.biofont.Italic = False Then Label8.Text = "Bold"
            If My.Settings.biofont.Italic = True AndAlso My.Settings.biofont.Bold = False Then Label8.Text = "Italic"
            If My.Settings.biofont.Style = FontStyle.Regular Then Label8.Text = "Regular"
            If My.Settings.biofont.Underline = True Then chkUnderline.Checked = True
            If My.Settings.biofont.Strikeout = True Then chkStrikeout.Checked = True
        End If

        ' Called last so the preview is built even when none of the selections above raised an
        ' event.
        ShowSample()
    End Sub
    Private Sub ShowSample()
        ' Guards against calls raised while Load is still filling the color lists, before any
        ' family exists.
        If ListBox1.Items.Count = 0 Then
            Exit Sub
        End If

        ' Falls back to 10 when Label7 does not parse as a number.
        Dim size As Single = 10
        Try
            size = Single.Parse(Label7.Text)
        Catch ex As Exception
        End Try

        Dim ffont As FontFamily = New FontFamily(ListBox1.SelectedItem.ToString)
        Dim fontstyles As Integer = 0
        chkStrikeout.Enabled = False
        chkUnderline.Enabled = False
        ' The style list is rebuilt for each family, so it only offers the styles the chosen
        ' family supports.
        ListBox3.Items.Clear()
        If ffont.IsStyleAvailable(FontStyle.Bold) AndAlso ffont.IsStyleAvailable(FontStyle.Italic) Then
            ListBox3.Items.Add("Bold Italic")
            ' A style is forced only where the family has that one style: Regular only scores 4,
            ' Bold only 1 and Italic only 2. Any two or more styles score none of these, so the
            ' chosen style stands.
            fontstyles += 3
        End If

        If ffont.IsStyleAvailable(FontStyle.Bold) Then
            ListBox3.Items.Add("Bold")
            fontstyles += 1
        End If
        If ffont.IsStyleAvailable(FontStyle.Italic) Then
            ListBox3.Items.Add("Italic")
            fontstyles += 2
        End If

        If ffont.IsStyleAvailable(FontStyle.Regular) Then
            ListBox3.Items.Add("Regular")
            fontstyles += 4
        End If
        ' Assigning a new text to Label8 raises Label8_TextChanged, which runs ShowSample again
        ' before this run continues.
        If fontstyles = 4 Then Label8.Text = "Regular"
        If fontstyles = 1 Then Label8.Text = "Bold"
        If fontstyles = 2 Then Label8.Text = "Italic"
        If fontstyles = 3 Then Label8.Text = "Bold Italic"


        ' An empty Label8 leaves the preview as it was.
        If Label8.Text = "" Then Exit Sub
        Dim fstyle As FontStyle

        ' If Label8 holds none of the four names, fstyle keeps its default of Regular.
        If Label8.Text = "Regular" Then fstyle = FontStyle.Regular
        If Label8.Text = "Bold" Then fstyle = FontStyle.Bold
        If Label8.Text = "Italic" Then fstyle = FontStyle.Italic
        If Label8.Text = "Bold Italic" Then fstyle = FontStyle.Bold Or FontStyle.Italic
        ' The check boxes are disabled above and enabled again only when the family supports the
        ' effect, and a checked box adds its flag only then.
        If ffont.IsStyleAvailable(FontStyle.Strikeout) Then
            chkStrikeout.Enabled = True
            If chkStrikeout.Checked Then
                fstyle = fstyle Or FontStyle.Strikeout
            End If
        End If

        If ffont.IsStyleAvailable(FontStyle.Underline) Then
            chkUnderline.Enabled = True
            If chkUnderline.Checked Then
                fstyle = fstyle Or FontStyle.Underline
            End If
        End If

        ' Make the new font.
        Dim new_font As New Font(ListBox1.SelectedItem.ToString, size, fstyle)


        ' Update the form.


        Label1.Font = new_font
        ' ComboBox1 supplies the text color and ComboBox2 the background, and FormClosing copies
        ' these values across.
        Label1.ForeColor = CType(ComboBox1.SelectedItem, Color)
        Label1.BackColor = CType(ComboBox2.SelectedItem, Color)

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        ' Label7 stores the chosen size; its TextChanged handler refreshes the preview.
        Label7.Text = ListBox2.SelectedItem
    End Sub

    Private Sub chkBold_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowSample()
    End Sub

    Private Sub chkItalic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowSample()
    End Sub

    Private Sub chkUnderline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnderline.CheckedChanged
        ShowSample()
    End Sub

    Private Sub chkStrikeout_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStrikeout.CheckedChanged
        ShowSample()
    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ShowSample()
    End Sub

    Private Sub ComboBox2_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox2.DrawItem
        Dim rc As Rectangle
        Dim c As Color
        Dim br As Brush

        e.DrawBackground()
        e.DrawFocusRectangle()

        If e.Index >= 0 Then
            c = CType(DirectCast(sender, ComboBox).Items(e.Index), Color)

            rc = New Rectangle(2, e.Bounds.Top + 2, e.Bounds.Height, e.Bounds.Height - 5)
            br = Brushes.White

            e.DrawBackground()
            e.DrawFocusRectangle()

            If (e.State And DrawItemState.Selected) = DrawItemState.Selected OrElse e.State = DrawItemState.ComboBoxEdit Then
                br = Brushes.White
            Else
                br = Brushes.Black
            End If

            Using swatchpen As New Pen(c), swatchbrush As New SolidBrush(c)
                e.Graphics.DrawRectangle(swatchpen, rc)
                e.Graphics.FillRectangle(swatchbrush, rc)
            End Using
            rc.Inflate(1, 1)
            e.Graphics.DrawRectangle(Pens.Black, rc)
            e.Graphics.DrawString(c.Name, _
                                  DirectCast(sender, ComboBox).Font, br, _
                                  e.Bounds.Height + 5, _
                                  ((e.Bounds.Height - DirectCast(sender, ComboBox).Font.Height) \ 2) + _
                                  e.Bounds.Top)
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ShowSample()
    End Sub

    Private Sub chkRegular_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowSample()
    End Sub

    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged
        ' Label8 stores the chosen style name; its TextChanged handler refreshes the preview.
        Label8.Text = ListBox3.SelectedItem
    End Sub

    Private Sub Label7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label7.TextChanged
        ShowSample()
    End Sub

    Private Sub Label8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label8.TextChanged
        ShowSample()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        savesettings = True
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' With savesettings False, FormClosing leaves Form2 unchanged.
        savesettings = False
        Close()
    End Sub

    ''' <summary>
    ''' Restores the default look for the current title without closing. Each assignment below
    ''' raises its own change event, so the preview is rebuilt several times along the way.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        savesettings = True
        If Text = "Lyrics font" Then
            Me.ListBox1.SelectedItem = "Microsoft Sans Serif"
            ' The number is turned into the text "12" by implicit conversion, and
            ' Label7_TextChanged picks it up.
            Me.Label7.Text = 12
            Me.Label8.Text = "Regular"
            chkUnderline.Checked = False
            chkStrikeout.Checked = False
            Dim c As Color
            Dim i As Integer = 0
            ' ComboBox2 is the background list, so this selects a black background. The search
            ' succeeds because Black is a named color that is not a system color and so passed the
            ' filter in Load.
            For Each obj In Me.ComboBox2.Items
                c = CType(obj, Color)
                If c.Name = "Black" Then Me.ComboBox2.SelectedIndex = i : Exit For
                i += 1
            Next
            i = 0
            ' Yellow becomes the text color for the lyrics box; the biography branch uses Orange
            ' and size 9 instead.
            For Each obj In Me.ComboBox1.Items
                c = CType(obj, Color)
                If c.Name = "Yellow" Then Me.ComboBox1.SelectedIndex = i : Exit For
                i += 1
            Next

        End If
        If Text = "Biography font" Then
            Me.ListBox1.SelectedItem = "Microsoft Sans Serif"
            Me.Label7.Text = 9
            Me.Label8.Text = "Regular"
            chkUnderline.Checked = False
            chkStrikeout.Checked = False
            Dim c As Color
            Dim i As Integer = 0
            For Each obj In Me.ComboBox2.Items
                c = CType(obj, Color)
                If c.Name = "Black" Then Me.ComboBox2.SelectedIndex = i : Exit For
                i += 1
            Next
            i = 0
            For Each obj In Me.ComboBox1.Items
                c = CType(obj, Color)
                If c.Name = "Orange" Then Me.ComboBox1.SelectedIndex = i : Exit For
                i += 1
            Next

        End If

        ' Rebuilds the preview even if every value already matched and no change event fired.
        ShowSample()
    End Sub

End Class
