Imports Xunit

Public Class MainMenuTests
    <Fact>
    Public Sub StartShowsUserLicenseeAndSponsorBoxes()
        UI.Run(Sub()
                   UI.Exec("UPDATE UserT SET UserName = 'Aina Rahman', MatricID = 'B031' WHERE ID = 1")
                   Dim menu = QUATELIX.My.MyProject.Forms.frmMainMenu
                   menu.Show()
                   Assert.Equal("Aina Rahman", menu.lblUser.Text)
                   Assert.Equal("B031", menu.lblID.Text)
                   Assert.Equal("Licensed to:" & vbCrLf & "QUATELIX Institute", menu.lblInstitution.Text.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
                   Assert.NotNull(menu.pbs1.Image)
                   Assert.NotNull(menu.pbs18.Image)
                   Assert.Equal("Sponsor 18", menu.ToolTip1.GetToolTip(menu.pbs18))
                   Assert.Empty(UI.Messages)
               End Sub)
    End Sub
End Class
