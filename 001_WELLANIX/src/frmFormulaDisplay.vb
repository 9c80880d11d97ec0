Friend Class frmFormulaDisplay
    Inherits System.Windows.Forms.Form

    Public bytGroupID As Byte
    Public bytSiteID As Byte
    Public bytID As Byte
    Public eEO As modSELRENO.EnumEditOptions
End Class
