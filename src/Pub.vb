' Keeps shared display settings as public instance fields: a line-break string, colors and two
' flat styles, read by whatever code holds an instance.
Imports System.Data.SqlClient
Public Class Pub
    Public newline As String = Chr(13) & Chr(10)
    ''' <summary>
    ''' Named system colors, so these follow the desktop's color scheme rather than a fixed value.
    ''' </summary>
    Public lockcolor1 As Color = Color.FromName("Control")
    Public unlockcolor1 As Color = Color.FromName("Window")
    Public opencolor1 As Color = Color.FromArgb(238, 247, 156)
    Public closecolor1 As Color = Color.FromArgb(224, 224, 224)
    Public opencolor2 As Color = Color.FromArgb(255, 128, 128)
    Public style1 As FlatStyle = FlatStyle.Standard
    Public style2 As FlatStyle = FlatStyle.Flat
    Public bincolor1 As Color = Color.FromName("gold")
    Public unusecolor1 As Color = Color.FromName("DimGray")
    Public selectcolor1 As Color = Color.FromName("BlanchedAlmond")
    Public endtimecolor1 As Color = Color.FromName("Thistle")
    Public endmomerycolor1 As Color = Color.FromName("PaleGoldenrod")
    Public lucolor1 As Color = Color.FromName("Gainsboro")
    Public boycolor1 As Color = Color.FromName("SkyBlue")
    Public girlcolor1 As Color = Color.FromName("Pink")
    ''' <summary>
    ''' Alpha 230 of 255 leaves this color slightly see-through.
    ''' </summary>
    Public unselectcolor1 As Color = Color.FromArgb(230, 210, 225, 110)
End Class
