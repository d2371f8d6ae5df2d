Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub MainFormShowsItsFourTabsWithTheSavedUnits()
        ' Set before Ui.Run creates the MainForm, whose Setup unit list and baro pressure header
        ' the assertions expect to reflect this saved index as mmHg.
        Global.LeveLink.My.MySettings.Default.PressUnits = 2
        Ui.Run(Sub(ui)
                   Assert.Equal({"Setup", "Baro Logger Data", "Level Logger Data", "Level Data Correction"},
                                ui.Form.MainTabControl.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray())
                   Assert.Equal(2, ui.Form.SetupPressUnitsVal.SelectedIndex)
                   Assert.Equal("Pressure (mmHg)", ui.Form.BaroPressColumn.HeaderText)
               End Sub)
        ' Restores unit 0 for later tests, but only when the assertions pass, because Run rethrows
        ' the test's failure.
        Global.LeveLink.My.MySettings.Default.PressUnits = 0
    End Sub

End Class
