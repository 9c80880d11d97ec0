Public Class SetupTests

    <Fact>
    Public Sub SiteAddStoresNewSiteAndDeleteWithoutGroupsAsksNothing()
        Fresh()
        Using frm As New frmSiteManagement
            frm.Show()
            frm.BindingNavigatorAddNewItem.PerformClick()
            Assert.Equal("New2", frm.txtName.Text)
            frm.txtCity.Focus()
            frm.txtCity.Text = "Springfield"
            frm.cmdOK.Focus()
            frm.cmdOK.PerformClick()
        End Using
        Assert.Equal("Springfield", Scalar("SELECT City FROM SiteInfo WHERE ID = 2 AND Name = 'New2'"))

        Using m As New Modal()
            Using frm As New frmSiteManagement
                frm.Show()
                frm.BindingNavigatorMoveLastItem.PerformClick()
                frm.BindingNavigatorDeleteItem.PerformClick()
                frm.cmdCancel.PerformClick()
            End Using
            Assert.Empty(m.Seen)
        End Using
        Assert.Equal(0L, Scalar("SELECT count(*) FROM SiteInfo WHERE ID = 2"))
    End Sub

    <Fact>
    Public Sub SiteDeleteWithGroupsAsksAndNoKeepsIt()
        Fresh()
        For Each strAnswer In {"No", "Yes"}
            Using m As New Modal(Modal.Click(strAnswer))
                Using frm As New frmSiteManagement
                    frm.Show()
                    frm.BindingNavigatorDeleteItem.PerformClick()
                    frm.cmdCancel.PerformClick()
                End Using
                Assert.Equal({"Delete Confirmation: This will delete all Formulas\Settings" & Chr(13) & "associated with this site." & Chr(13) & "Continue?"}, m.Seen)
            End Using
            Assert.Equal(If(strAnswer = "No", 1L, 0L), Scalar("SELECT count(*) FROM SiteInfo WHERE ID = 1"))
        Next
        Assert.Equal(0L, Scalar("SELECT count(*) FROM GroupHD"))
    End Sub

    <Fact>
    Public Sub RegionAddStoresTheNewRegion()
        Fresh()
        Using frm As New frmRegionMaint
            frm.Show()
            frm.BindingNavigatorAddNewItem.PerformClick()
            frm.txtName.Focus()
            frm.txtName.Text = "North"
            frm.cmdOK.Focus()
            frm.cmdOK.PerformClick()
        End Using
        Assert.Equal("North", Scalar("SELECT Name FROM RegionHD WHERE ID = 2"))
        Assert.Equal("", Scalar("SELECT Name FROM RegionHD WHERE ID = 1"))
    End Sub

End Class
