Imports Xunit

Public Class AboutTests
    <Fact>
    Public Sub HelpAboutShowsTitleAndVersionAndOKCloses()
        UserAtScreen.Run(Sub(user)
                             Dim main = user.OpenMain()
                             main.HelpToolStripMenuItemAbout.PerformClick()
                             Assert.Equal({"About Pilot Reasons"}, user.Captions)
                             ' The About box is answered with its AcceptButton, so Messages holds
                             ' its labels joined top to bottom: the title, then the version from
                             ' the assembly info. Pressing it must leave the form hidden.
                             Assert.Equal({"Pilot Reasons Version 1.0.0.0"}, user.Messages)
                             Assert.False(Pilot_Reasons.My.MyProject.Forms.frmAbout.Visible)
                         End Sub)
    End Sub
End Class
