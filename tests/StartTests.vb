Public Class StartTests

    <Fact>
    Public Sub DefaultDatabaseHasEveryTableAndGroupOneParameters()
        Fresh()
        For Each strTable In {"RegionHD", "SiteInfo", "Machine", "GroupHD", "GroupDT", "FormulaHD", "Formula", "FormulaSteps",
                              "ProcessHD", "Process", "ProcessSteps", "Version", "FormulaHist", "AlarmHist", "ParamFC",
                              "ParamFC_Chem", "ParamFC_Fill", "ParamFC_Drain"}
            Assert.Equal(1L, Scalar("SELECT count(*) FROM sqlite_master WHERE type='table' AND name='" & strTable & "'"))
        Next
        Assert.Equal(9L, Scalar("SELECT max(DB_Version) FROM Version"))
        Assert.Equal("New Laundry", Scalar("SELECT Name FROM SiteInfo WHERE ID = 1"))
        Assert.Equal("Default Washers", Scalar("SELECT Name FROM GroupHD WHERE ID = 1"))
        Assert.Equal(1L, Scalar("SELECT count(*) FROM ParamFC WHERE GroupID = 1"))
        Assert.Equal("Chem 3", Scalar("SELECT Name FROM ParamFC_Chem WHERE GroupID = 1 AND ChemID = 3"))
    End Sub

End Class
