' Serializable record for one licence entry, filled from the licence file, whose LicenseValid and
' LicenseMessage are set later by validation; its defaults (Trial, no coverage, MaxMajorVersion 0)
' fail that validation.
Imports System

<Serializable()> _
Public Class License

    Public GeneratedDate As DateTime = DateTime.Now
    Public ExpiryDate As DateTime
    Public LicenseType As LicenseType = LicenseType.Trial
    Public ProductLine As ProductLine = ProductLine.None
    Public CoverageType As CoverageType = CoverageType.None
    Public CoverageValue As String = ""
    Public MaxMajorVersion As Integer = 0
    Public MaxMinorVersion As Integer = 99
    Public LicenseValid As Boolean = False
    Public LicenseMessage As String = ""

End Class
