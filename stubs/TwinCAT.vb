' Stand-in for Beckhoff's ADS client (TwinCAT.Ads), the link to the machines' controllers, which is
' not served here. WELLANIX only names the type; nothing of it is used.

Namespace TwinCAT.Ads
    Public Class TcAdsClient
    End Class
End Namespace

