Public Class SetupTests

    Private Const Level As String = "2026-12-01 10:00:00,1100.50,12.25" & vbLf & "2026-12-01 10:15:00,1101.00,12.30" & vbLf

    <Fact>
    Public Sub ConnectOverSdi12ShowsTheProbe()
        Using probe As New ProbeStandIn("12345670", "G003", Level)
            Ui.Run(Sub(ui)
                       ui.Click(ui.Form.SetupConnectButton)
                       Assert.Empty(ui.Messages)
                       Assert.Equal("12345670", ui.Form.SetupSerNrVal.Text)
                       Assert.Equal("1.23", ui.Form.SetupFwVerVal.Text)
                       Assert.Equal("30 m", ui.Form.SetupDepthRatingVal.Text)
                       Assert.Equal("3 bar gauge", ui.Form.SetupSensorTypeVal.Text)
                       Assert.Equal("1100.5", ui.Form.SetupProbePressVal.Text)
                       Assert.Equal("2", ui.Form.SetupLogCountVal.Text)
                   End Sub)
        End Using
    End Sub

End Class
