Imports System.IO
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' What the program does on the way out: its prompts, and the unit choices kept for the next
''' start.
''' </summary>
Public Class ClosingTests

    <Fact>
    Public Sub ClosingAsksAboutTheProbeThenAboutUnsavedData()
        Dim saved As String = DataTabTests.TempFile(".llb")
        Using probe As New ProbeStandIn("10000010", "A001", "2026-12-01 10:00:00,1000.00,3.99" & vbLf)
            Ui.Run(Sub(ui)
                       ' Uploading leaves baro data that has not been saved, and typing a site
                       ' ident leaves a probe setting that has not been sent. These are the two
                       ' things the closes below stop on.
                       DataTabTests.Upload(ui, ui.Form.BaroDataUploadButton)
                       ui.Click(ui.Form.SetupConnectButton)
                       ui.Form.SetupUserSiteIdentVal.Text = "Well 7"
                       ui.Answer("No")
                       ui.Form.Close()
                       ' The first close is refused at its first prompt, so both the form and the
                       ' port stay as they were.
                       Assert.True(ui.Form.Visible)
                       Assert.True(ui.Form.SerPort.IsOpen)
                       ui.Answer("Yes")
                       ui.Answer("Cancel")
                       ui.Form.Close()
                       Assert.True(ui.Form.Visible)
                       ' On the second close, Yes to the configuration prompt gets the port
                       ' closed. Cancel on the next prompt then keeps the form open.
                       Assert.False(ui.Form.SerPort.IsOpen)
                       ui.Answer("Yes")
                       ui.Answer("Save", saved)
                       ' With the port already closed, the third close asks only about the data.
                       ' Yes leads to the save dialog, which gets the temp file.
                       ui.Form.Close()
                       Assert.False(ui.Form.Visible)
                       ' There are five answers but only four messages, since the Save answer goes
                       ' to the file dialog.
                       Assert.Equal(4, ui.Messages.Count)
                       Assert.StartsWith("The Probe's configuration has not been updated.", ui.Messages(1))
                       Assert.StartsWith("Baro data has not been saved.", ui.Messages(3))
                   End Sub)
        End Using
        Assert.True(File.Exists(saved))
        File.Delete(saved)
    End Sub

    <Fact>
    Public Sub TheApplicationSavesTheUnitsChosenAtExit()
        ' An exception on the other thread would not fail the test by itself, so it is kept here
        ' and checked after the join.
        Dim failure As Exception = Nothing
        ' My.Settings hooks its save to the exit of the first thread's My.Application that reads
        ' it, in the program its only thread; here other tests may have read it first.
        GetType(Global.LeveLink.My.MySettings).GetField("addedHandler", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, False)
        Dim run As New Thread(Sub()
                                  Try
                                      ' Once the main form is up, choose inHg and close it as a user would.
                                      Dim closer As New System.Windows.Forms.Timer With {.Interval = 200}
                                      ' A Windows Forms timer ticks on its thread's message loop.
                                      ' This handler therefore runs on the UI thread once
                                      ' Application.Run starts pumping, and polls every 200 ms
                                      ' until the main form is shown.
                                      AddHandler closer.Tick, Sub()
                                                                  Dim main As MainForm = Application.OpenForms.OfType(Of MainForm)().FirstOrDefault()
                                                                  If main Is Nothing OrElse Not main.Visible Then Return
                                                                  ' The timer is stopped first, so a later tick cannot
                                                                  ' close the form a second time while it is closing.
                                                                  closer.Stop()
                                                                  main.SetupPressUnitsVal.SelectedIndex = 3
                                                                  main.Close()
                                                              End Sub
                                      closer.Start()
                                      ' Runs the program's own startup and blocks until the main
                                      ' form has closed.
                                      Global.LeveLink.My.MyProject.Application.Run(New String() {})
                                  Catch ex As Exception
                                      failure = ex
                                  End Try
                              End Sub)
        ' Windows Forms needs a single-threaded apartment.
        run.SetApartmentState(ApartmentState.STA)
        run.Start()
        ' A false result means the form did not close within sixty seconds.
        Assert.True(run.Join(60000))
        Assert.Null(failure)
        ' A new instance loads the stored values rather than the ones held in Default, so it sees
        ' only what was written at exit.
        Dim fresh As New Global.LeveLink.My.MySettings()
        Assert.Equal(3, fresh.PressUnits)
        ' Stores the first unit again and reloads Default, so later tests start from it.
        fresh.PressUnits = 0
        fresh.Save()
        Global.LeveLink.My.MySettings.Default.Reload()
    End Sub

End Class
