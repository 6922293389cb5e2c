Imports Microsoft.Win32

Public Class OptionsTests

    <Fact>
    Public Sub StartWritesTheDefaultOverAnEmptySettingAndChecksForwardAndFromTop()
        ' An empty stored value is what startup overwrites; the name and the expected value are
        ' the texts GetString gives for offsets 594 and 3369.
        Registry.SetValue(SettingsKey, "#594", "")
        Using form As MainForm = OpenMainForm()
            Assert.Equal("#3369", Registry.GetValue(SettingsKey, "#594", Nothing))
            Assert.True(form.ForwardCheckBox.Checked And form.FromTopCheckBox.Checked)
        End Using
        ' A non-empty value must survive startup unchanged, so the form is only opened and
        ' disposed.
        Registry.SetValue(SettingsKey, "#594", "kept")
        OpenMainForm().Dispose()
        Assert.Equal("kept", Registry.GetValue(SettingsKey, "#594", Nothing))
    End Sub

    <Fact>
    Public Sub CheckingAnOptionClearsTheOthersOfItsGroupAndUncheckingNothing()
        Using form As MainForm = OpenMainForm()
            ' Backwards' handler sets Forward to CBool(GetInt32(3532)), which is False because
            ' 3532 is not listed in GetValue and gives 0.
            form.BackwardsCheckBox.Checked = True
            Assert.False(form.ForwardCheckBox.Checked)
            form.ForwardCheckBox.Checked = True
            Assert.False(form.BackwardsCheckBox.Checked)
            form.ForwardCheckBox.Checked = False
            Assert.False(form.BackwardsCheckBox.Checked)
            form.CurrentCheckBox.Checked = True
            Assert.False(form.FromTopCheckBox.Checked)
            form.FromCurrentCheckBox.Checked = True
            Assert.False(form.CurrentCheckBox.Checked)
            form.FromTopCheckBox.Checked = True
            Assert.False(form.FromCurrentCheckBox.Checked)
            form.FromTopCheckBox.Checked = False
            ' Unchecking FromTop leaves all three start-point boxes clear, which is the state the
            ' Go test needs for its second message.
            Assert.False(form.FromCurrentCheckBox.Checked Or form.CurrentCheckBox.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub GoAsksForADirectionThenForAStartPoint()
        Using form As MainForm = OpenMainForm()
            form.MainTabs.SelectedTab = form.OptionsTabPage
            ' With both direction boxes clear, each If gives 0, equal to GetInt32(3560) and
            ' GetInt32(3564), so Go stops at the direction message.
            form.ForwardCheckBox.Checked = False
            Assert.Equal("#10252", MessageOf(AddressOf form.GoButton.PerformClick))
            form.ForwardCheckBox.Checked = True
            form.FromTopCheckBox.Checked = False
            Assert.Equal("#10341", MessageOf(AddressOf form.GoButton.PerformClick))
        End Using
    End Sub

    <Fact>
    Public Sub GoShowsTheSecondsAsHoursMinutesSecondsAndMilliseconds()
        Using form As MainForm = OpenMainForm()
            form.MainTabs.SelectedTab = form.OptionsTabPage
            ' For 3725.25 the minutes loop takes 60 sixty-two times, leaving 5.25, so seconds is 5
            ' and msec is 250; the hours loop then turns 62 minutes into 1 hour and 2 minutes.
            For Each expected As KeyValuePair(Of Decimal, String) In New Dictionary(Of Decimal, String) From {
                    {90D, "0:1:30:0"}, {75.5D, "0:1:15:500"}, {3725.25D, "1:2:5:250"}}
                form.StartValue.Value = expected.Key
                Assert.Equal(expected.Value, MessageOf(AddressOf form.GoButton.PerformClick))
            Next
        End Using
    End Sub

End Class
