' Runs the main window: on load it restores preferences and stored time offsets from My.Settings,
' owner-draws its combo and list boxes with a highlight colour per control, lets the title label
' drag the window, and can check an update page. Form1_Load sets up the controls, calls
' AutoUpdateStartup when the restored CheckBox1 is checked, then fills ListBox1 from TimeDiff1 to
' TimeDiff5 and ListBox2 through RefreshList2. The check box state is written back to settings
' when the form closes, so the next startup follows the last saved choice. AutoUpdateStartup reads
' the page with a regex and opens Form2 when it finds a newer version.
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Net

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This keeps the leading "v" so it has the same shape as the version taken from the update
    ''' page. Both are compared as version numbers, without the "v".
    ''' </summary>
    Dim CurrentVersion As String = "v5.0.1"
    ''' <summary>
    ''' Inserted unescaped at the start of the update regex, so it must match the name on the update
    ''' page character for character.
    ''' </summary>
    Dim ProgramName As String = "DVR Time Calculator"

    ''' <summary>
    ''' Address that AutoUpdateStartup downloads as plain text and searches for version lines.
    ''' </summary>
    Dim UpdatePageUrl As String = "http://updates.example/check/updateCHK.html"
    ''' <summary>
    ''' Set by AutoUpdateStartup from the last matching line on the update page. It stays Nothing
    ''' when no line matches.
    ''' </summary>
    Dim PageVersion As String
    Dim PageVersionLink As String
    ''' <summary>
    ''' Set while the left button is held on the title label; MouseMove moves the form only while it
    ''' is True.
    ''' </summary>
    Dim drag As Boolean
    ''' <summary>
    ''' Offsets from the form's top-left corner to the cursor, taken at MouseDown so the form keeps
    ''' the same grip point while dragged.
    ''' </summary>
    Dim mousex As Integer
    Dim mousey As Integer

    ''' <summary>
    ''' Highlight brushes are created once and shared across every DrawItem call, while the text
    ''' brush is made and disposed on each draw.
    ''' </summary>
    Dim HiLiteBrush As New SolidBrush(Color.SeaGreen)
    Dim HiLiteBrush2 As New SolidBrush(Color.SteelBlue)
    Dim HiLiteBrush4 As New SolidBrush(Color.Tomato)
    Dim HiLiteBrush5 As New SolidBrush(Color.DarkOrange)

    Dim datasize As Long = 0
    Dim discs As Long = 0
    ''' <summary>
    ''' Holds a single double-quote character, because VB writes an embedded quote as two quotes
    ''' inside a literal.
    ''' </summary>
    Dim quote As String = """"

    Friend WithEvents pnlCorrectedTime As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlDVRTime As System.Windows.Forms.Panel
    Friend WithEvents pnlFootageTime As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnlStorage As System.Windows.Forms.Panel
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents PnlAbout As System.Windows.Forms.Panel
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' The controls used by every handler below exist only after InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub TitleLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleLabel.MouseDown
        drag = True
        ' For example, with the form at Left 100 and the cursor at X 130, mousex becomes 30.
        ' Moving the cursor to X 200 then puts Left at 170.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub TitleLabel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleLabel.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub TitleLabel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleLabel.MouseUp
        drag = False
    End Sub

    Sub AutoUpdateStartup()
        ' The request is created outside the Try, so a malformed UpdatePageUrl throws to the
        ' caller instead of showing the message box.
        Dim webRequest As HttpWebRequest = CType(Net.HttpWebRequest.Create(UpdatePageUrl), HttpWebRequest)
        Try
            Dim sourcecode As String
            ' Both the response and its reader are disposed before parsing, so the connection is
            ' released even if the regex step fails.
            Using webResponse As HttpWebResponse = CType(webRequest.GetResponse(), HttpWebResponse), reader As New StreamReader(webResponse.GetResponseStream())
                sourcecode = reader.ReadToEnd
            End Using

            ' The lazy (.*?) group ends the match at the first "zip" after the second "=", so each
            ' match spans name, version and link.
            Dim pattern As String = ProgramName & "=v(\d+).(\d+).(\d+)=(.*?).zip"
            Dim regex As Regex = New Regex(pattern)
            Dim mc As MatchCollection = regex.Matches(sourcecode)
            Dim m As Match
            For Each m In mc
                ' Splitting a match such as "DVR Time Calculator=v5.1.0=path.zip" on "=" gives the
                ' name, then "v5.1.0", then "path.zip". If several lines match, the last one wins
                ' because each pass overwrites PageVersion and PageVersionLink.
                Dim parts() As String = Split(m.ToString, "=")
                PageVersion = parts(1)
                PageVersionLink = parts(2)
            Next

            ' PageVersion and CurrentVersion are compared as version numbers, so v10.0.0 is newer
            ' than v5.0.1. If no line matched, PageVersion is still Nothing, so the update form is
            ' not shown.
            If PageVersion <> "" AndAlso New Version(PageVersion.Substring(1)) > New Version(CurrentVersion.Substring(1)) Then
                ' Form2 is used through its default instance; its labels are filled after Show,
                ' with the installed version first and the page version second.
                Form2.Show()
                Form2.Label6.Text = CurrentVersion
                Form2.Label7.Text = PageVersion
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "Colour"

    ''' <summary>
    ''' Each DrawItem handler repeats one pattern: paint the background, overlay a highlight brush
    ''' when the item is selected, draw the item text, then draw the focus rectangle. When e.Index
    ''' is -1, Items(-1) throws and the empty Catch leaves only the background painted.
    ''' </summary>
    Private Sub ComboBox1_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles ComboBox1.DrawItem
        Try
            e.DrawBackground()
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                ' ComboBox1 and ComboBox2 share HiLiteBrush2. ComboBox3 and both list boxes use
                ' HiLiteBrush, and ComboBox4 and ComboBox5 each have their own brush.
                e.Graphics.FillRectangle(HiLiteBrush2, e.Bounds)
            End If
            Using BrushDrawText As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(ComboBox1.GetItemText(ComboBox1.Items(e.Index)), e.Font, BrushDrawText, e.Bounds, StringFormat.GenericDefault)
            End Using
            e.DrawFocusRectangle()


        Catch ex As Exception
        End Try
    End Sub


    Private Sub ComboBox2_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles ComboBox2.DrawItem
        Try
            e.DrawBackground()
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                e.Graphics.FillRectangle(HiLiteBrush2, e.Bounds)
            End If
            Using BrushDrawText As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(ComboBox2.GetItemText(ComboBox2.Items(e.Index)), e.Font, BrushDrawText, e.Bounds, StringFormat.GenericDefault)
            End Using

            e.DrawFocusRectangle()


        Catch ex As Exception
        End Try
    End Sub


    Private Sub ComboBox3_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles ComboBox3.DrawItem
        Try
            e.DrawBackground()
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                e.Graphics.FillRectangle(HiLiteBrush, e.Bounds)
            End If
            Using BrushDrawText As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(ComboBox3.GetItemText(ComboBox3.Items(e.Index)), e.Font, BrushDrawText, e.Bounds, StringFormat.GenericDefault)
            End Using
            e.DrawFocusRectangle()

        Catch ex As Exception
        End Try
    End Sub


    Private Sub ComboBox4_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles ComboBox4.DrawItem
        Try
            e.DrawBackground()
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                e.Graphics.FillRectangle(HiLiteBrush4, e.Bounds)
            End If
            Using BrushDrawText As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(ComboBox4.GetItemText(ComboBox4.Items(e.Index)), e.Font, BrushDrawText, e.Bounds, StringFormat.GenericDefault)
            End Using

            e.DrawFocusRectangle()


        Catch ex As Exception
        End Try
    End Sub


    Private Sub ComboBox5_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles ComboBox5.DrawItem
        Try
            e.DrawBackground()
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                e.Graphics.FillRectangle(HiLiteBrush5, e.Bounds)
            End If
            Using BrushDrawText As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(ComboBox5.GetItemText(ComboBox5.Items(e.Index)), e.Font, BrushDrawText, e.Bounds, StringFormat.GenericDefault)
            End Using

            e.DrawFocusRectangle()


        Catch ex As Exception
        End Try
    End Sub


    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles ListBox1.DrawItem
        Try
            e.DrawBackground()
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                e.Graphics.FillRectangle(HiLiteBrush, e.Bounds)
            End If
            Using BrushDrawText As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(ListBox1.GetItemText(ListBox1.Items(e.Index)), e.Font, BrushDrawText, e.Bounds, StringFormat.GenericDefault)
            End Using
            e.DrawFocusRectangle()
            ' sender is used late-bound, so this relies on it being a ListBox with Items and
            ' HorizontalExtent.
            Using g As Graphics = sender.CreateGraphics
                ' MeasureString gives a Single width, which is rounded when assigned to the
                ' Integer.
                Dim horizontalSize As Integer = g.MeasureString(sender.Items(e.Index).ToString(), e.Font).Width
                ' The extent only grows, with 15 pixels of padding. For example, a 240-pixel item
                ' against an extent of 200 sets it to 255, and a later 100-pixel item leaves it
                ' unchanged.
                If horizontalSize > sender.HorizontalExtent Then sender.HorizontalExtent = horizontalSize + 15
            End Using

        Catch ex As Exception
        End Try
    End Sub


    Private Sub ListBox2_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles ListBox2.DrawItem
        Try
            e.DrawBackground()
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                e.Graphics.FillRectangle(HiLiteBrush, e.Bounds)
            End If
            Using BrushDrawText As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(ListBox2.GetItemText(ListBox2.Items(e.Index)), e.Font, BrushDrawText, e.Bounds, StringFormat.GenericDefault)
            End Using
            e.DrawFocusRectangle()
            Using g As Graphics = sender.CreateGraphics
                Dim horizontalSize As Integer = g.MeasureString(sender.Items(e.Index).ToString(), e.Font).Width
                If horizontalSize > sender.HorizontalExtent Then sender.HorizontalExtent = horizontalSize + 15
            End Using

        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub Form1_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Stores the check box state, and Form1_Load restores it on the next start to decide
        ' whether the update check runs.
        My.Settings.updateonstartup = CheckBox1.CheckState
        My.Settings.Save()
    End Sub

    Private Sub ListBox1_MeasureItem(sender As System.Object, e As System.Windows.Forms.MeasureItemEventArgs) Handles ListBox1.MeasureItem
        ' Every row is one line of the list box's font high.
        e.ItemHeight = ListBox1.Font.Height
    End Sub

    Private Sub ListBox2_MeasureItem(sender As System.Object, e As System.Windows.Forms.MeasureItemEventArgs) Handles ListBox2.MeasureItem
        e.ItemHeight = ListBox2.Font.Height
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run before the CheckBox1.Checked test below, otherwise the startup update check
        ' would ignore the saved choice.
        CheckBox1.CheckState = My.Settings.updateonstartup

        ' DropDownList stops typing into these boxes, so each value comes from their item lists.
        ComboBox3.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox2.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox4.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox5.DropDownStyle = ComboBoxStyle.DropDownList

        AssignValidation(TextBox2, ValidationType.Only_Numbers)
        AssignValidation(TextBox5, ValidationType.Only_Numbers)
        AssignValidation(TextBox6, ValidationType.Only_Numbers)
        AssignValidation(TextBox7, ValidationType.Only_Numbers)

        AssignValidation(TextBox16, ValidationType.Only_Numbers)
        AssignValidation(TextBox18, ValidationType.Only_Numbers)
        AssignValidation(TextBox19, ValidationType.Only_Numbers)
        AssignValidation(TextBox20, ValidationType.Only_Numbers)

        ListBox1.Visible = False
        ListBox2.Visible = False

        Label67.Text = ""

        If CheckBox1.Checked = True Then
            AutoUpdateStartup()
        End If

        ' Restores a saved index, which must be -1 or a valid index into ComboBox5's items, or
        ' setting SelectedIndex throws.
        ComboBox5.SelectedIndex = My.Settings.ntp

        ' On the first run all 25 stored strings are reset to empty and saved, so ListBox1 starts
        ' empty and every ListBox2 slot reads "empty".
        If My.Settings.isFirstRun = True Then
            My.Settings.isFirstRun = False

            My.Settings.TimeDiff1 = ""
            My.Settings.TimeDiff2 = ""
            My.Settings.TimeDiff3 = ""
            My.Settings.TimeDiff4 = ""
            My.Settings.TimeDiff5 = ""

            My.Settings.SavedTimeDiff1 = ""
            My.Settings.SavedTimeDiff2 = ""
            My.Settings.SavedTimeDiff3 = ""
            My.Settings.SavedTimeDiff4 = ""
            My.Settings.SavedTimeDiff5 = ""
            My.Settings.SavedTimeDiff6 = ""
            My.Settings.SavedTimeDiff7 = ""
            My.Settings.SavedTimeDiff8 = ""
            My.Settings.SavedTimeDiff9 = ""
            My.Settings.SavedTimeDiff10 = ""

            My.Settings.SavedTimeName1 = ""
            My.Settings.SavedTimeName2 = ""
            My.Settings.SavedTimeName3 = ""
            My.Settings.SavedTimeName4 = ""
            My.Settings.SavedTimeName5 = ""
            My.Settings.SavedTimeName6 = ""
            My.Settings.SavedTimeName7 = ""
            My.Settings.SavedTimeName8 = ""
            My.Settings.SavedTimeName9 = ""
            My.Settings.SavedTimeName10 = ""

            My.Settings.Save()


        ElseIf My.Settings.isFirstRun = False Then
            ' Comparing a String to Nothing in VB treats an empty string as equal, so both null
            ' and "" slots are skipped.
            If Not My.Settings.TimeDiff1 = Nothing Then
                ' Each stored value needs at least five comma-separated fields, or fields(4)
                ' throws. For example, "1,2,30,15,x" becomes "1 Days, 2 Hrs, 30 Mins, 15 Secs x".
                Dim fields() As String = My.Settings.TimeDiff1.Split(",")

                Dim added As String = fields(0) & " Days, " & fields(1) & " Hrs, " & fields(2) & " Mins, " & fields(3) & " Secs " & fields(4)

                ListBox1.Items.Add(added)
            End If
            If Not My.Settings.TimeDiff2 = Nothing Then
                Dim fields() As String = My.Settings.TimeDiff2.Split(",")

                Dim added As String = fields(0) & " Days, " & fields(1) & " Hrs, " & fields(2) & " Mins, " & fields(3) & " Secs " & fields(4)

                ListBox1.Items.Add(added)
            End If
            If Not My.Settings.TimeDiff3 = Nothing Then
                Dim fields() As String = My.Settings.TimeDiff3.Split(",")

                Dim added As String = fields(0) & " Days, " & fields(1) & " Hrs, " & fields(2) & " Mins, " & fields(3) & " Secs " & fields(4)

                ListBox1.Items.Add(added)
            End If
            If Not My.Settings.TimeDiff4 = Nothing Then
                Dim fields() As String = My.Settings.TimeDiff4.Split(",")

                Dim added As String = fields(0) & " Days, " & fields(1) & " Hrs, " & fields(2) & " Mins, " & fields(3) & " Secs " & fields(4)

                ListBox1.Items.Add(added)
            End If
            If Not My.Settings.TimeDiff5 = Nothing Then
                Dim fields() As String = My.Settings.TimeDiff5.Split(",")

                Dim added As String = fields(0) & " Days, " & fields(1) & " Hrs, " & fields(2) & " Mins, " & fields(3) & " Secs " & fields(4)

                ListBox1.Items.Add(added)
            End If
        End If

        ' Runs on first and later starts alike, so ListBox2 always gets its ten rows.
        RefreshList2()

        ' These labels start blank.
        Label64.Text = ""
        Label48.Text = ""
        Label60.Text = ""
        Label61.Text = ""
        Label62.Text = ""
        Label50.Text = ""
        Label59.Text = ""
        Label58.Text = ""
        ' Button14 starts disabled.
        Button14.Enabled = False

        ' Default selections assume ComboBox3 and ComboBox4 have at least one item, ComboBox1 at
        ' least two and ComboBox2 at least four.
        ComboBox3.SelectedIndex = 0
        ComboBox4.SelectedIndex = 0

        Label8.Text = ""
        Label9.Text = ""
        Label30.Text = ""

        ComboBox1.SelectedIndex = 1
        ComboBox2.SelectedIndex = 3

        ' Panel2 is the only panel shown at start; the others stay hidden.
        Panel2.Visible = True
        pnlCorrectedTime.Visible = False
        pnlDVRTime.Visible = False
        pnlFootageTime.Visible = False
        pnlStorage.Visible = False
        PnlAbout.Visible = False
        pnlRetension.Visible = False
    End Sub


    ''' <summary>
    ''' Rebuilds ListBox2 from scratch, which is why it clears first: repeated calls must not add
    ''' duplicates. It always adds ten rows in slot order, with "empty" standing in for an unnamed
    ''' slot, so row i matches SavedTimeName(i+1).
    ''' </summary>
    Public Sub RefreshList2()
        ListBox2.Items.Clear()

        If Not My.Settings.SavedTimeName1 = "" Then
            ListBox2.Items.Add(My.Settings.SavedTimeName1)
        ElseIf My.Settings.SavedTimeName1 = "" Then
            ListBox2.Items.Add("empty")
        End If
        If Not My.Settings.SavedTimeName2 = "" Then
            ListBox2.Items.Add(My.Settings.SavedTimeName2)
        ElseIf My.Settings.SavedTimeName2 = "" Then
            ListBox2.Items.Add("empty")
        End If
        If Not My.Settings.SavedTimeName3 = "" Then
            ListBox2.Items.Add(My.Settings.SavedTimeName3)
        ElseIf My.Settings.SavedTimeName3 = "" Then
            ListBox2.Items.Add("empty")
        End If
        If Not My.Settings.SavedTimeName4 = "" Then
            ListBox2.Items.Add(My.Settings.SavedTimeName4)
        ElseIf My.Settings.SavedTimeName4 = "" Then
            ListBox2.Items.Add("empty")
        End If
        If Not My.Settings.SavedTimeName5 = "" Then
            ListBox2.Items.Add(My.Settings.SavedTimeName5)
        ElseIf My.Settings.SavedTimeName5 = "" Then
            ListBox2.Items.Add("empty")
        End If
        If Not My.Settings.SavedTimeName6 = "" Then
            ListBox2.Items.Add(My.Settings.SavedTimeName6)
        ElseIf My.Settings.SavedTimeName6 = "" Then
            ListBox2.Items.Add("empty")
        End If
        If Not My.Settings.SavedTimeName7 = "" Then
            ListBox2.Items.Add(My.Settings.SavedTimeName7)
        ElseIf My.Settings.SavedTimeName7 = "" Then
            ListBox2.Items.Add("empty")
        End If
        If Not My.Settings.SavedTimeName8 = "" Then
            ListBox2.Items.Add(My.Settings.SavedTimeName8)
        ElseIf My.Settings.SavedTimeName8 = "" Then
            ListBox2.Items.Add("empty")
        End If
        If Not My.Settings.SavedTimeName9 = "" Then
            ListBox2.Items.Add(My.Settings.SavedTimeName9)
        ElseIf My.Settings.SavedTimeName9 = "" Then
            ListBox2.Items.Add("empty")
        End If
        If Not My.Settings.SavedTimeName10 = "" Then
            ListBox2.Items.Add(My.Settings.SavedTimeName10)
        ElseIf My.Settings.SavedTimeName10 = "" Then
            ListBox2.Items.Add("empty")
        End If

    End Sub

End Class
