''' <summary>
''' Checks how loading and closing Form1 read and write My.Settings. On a first run the stored
''' offset and name slots are blanked and saved. On a later run ListBox1 is filled with formatted
''' offsets and ListBox2 with ten names, and closing stores the update choice.
''' </summary>
Public Class SettingsTests

    <Fact>
    Sub FirstRunClearsEverySlotAndSaves()
        ' Reset is used instead of ResetSettings so that isFirstRun keeps its default value, which
        ' this test treats as a first run.
        My.Settings.Reset()
        My.Settings.TimeDiff1 = "1,2,30,15,x"
        My.Settings.SavedTimeDiff10 = "0,0,1,0,y"
        My.Settings.SavedTimeName1 = "Front door"
        Dim form As Form1 = ShowForm1()
        Try
            Assert.Empty(form.ListBox1.Items)
            ' Reload drops the in-memory values, so the assertions below only pass if the form
            ' actually saved them.
            My.Settings.Reload()
            Assert.False(My.Settings.isFirstRun)
            Assert.Equal({"", "", ""}, {My.Settings.TimeDiff1, My.Settings.SavedTimeDiff10, My.Settings.SavedTimeName1})
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Sub LaterRunListsStoredOffsetsAndNamesAndSelectsTheNtpServer()
        ResetSettings()
        My.Settings.TimeDiff1 = "1,2,30,15,x"
        My.Settings.TimeDiff4 = "0,0,5,0,y"
        My.Settings.SavedTimeName3 = "Front door"
        My.Settings.ntp = 2
        Dim form As Form1 = ShowForm1()
        Try
            ' "1,2,30,15,x" becomes "1 Days, 2 Hrs, 30 Mins, 15 Secs x", and blank slots 2 and 3
            ' add nothing, so slot 4 comes second.
            Assert.Equal({"1 Days, 2 Hrs, 30 Mins, 15 Secs x", "0 Days, 0 Hrs, 5 Mins, 0 Secs y"}, form.ListBox1.Items.Cast(Of String)())
            ' ListBox2 always holds ten entries, with "empty" for unset names; SavedTimeName3
            ' lands at index 2.
            Dim names As String() = Enumerable.Repeat("empty", 10).ToArray()
            names(2) = "Front door"
            Assert.Equal(names, form.ListBox2.Items.Cast(Of String)())
            Assert.Equal(2, form.ComboBox5.SelectedIndex)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Sub ClosingStoresTheUpdateChoice()
        ResetSettings()
        Dim form As Form1 = ShowForm1()
        form.CheckBox1.Checked = True
        form.Close()
        My.Settings.Reload()
        Assert.Equal(CheckState.Checked, My.Settings.updateonstartup)
    End Sub

End Class
