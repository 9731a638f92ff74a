' Stand-in for the ArcObjects namespace ESRI.ArcGIS.esriSystem, the part about licensing (AoInitialize) and units
' (esriUnits): only the members this project calls. No product is licensed here, so every product answers "not available".
Namespace ESRI.ArcGIS.esriSystem

    Public Enum esriLicenseProductCode
        esriLicenseProductCodeArcInfo = 60
    End Enum

    Public Enum esriLicenseStatus
        esriLicenseAvailable = 10
        esriLicenseUnavailable = 30
    End Enum

    Public Interface IAoInitialize
        Function IsProductCodeAvailable(productCode As esriLicenseProductCode) As esriLicenseStatus
    End Interface

    ''' <summary>The licence manager: this machine has no licence, so no product is available.</summary>
    Public Class AoInitialize
        Implements IAoInitialize
        Public Function IsProductCodeAvailable(productCode As esriLicenseProductCode) As esriLicenseStatus Implements IAoInitialize.IsProductCodeAvailable
            Return esriLicenseStatus.esriLicenseUnavailable
        End Function
    End Class

    Public Enum esriUnits
        esriUnknownUnits = 0
        esriFeet = 3
        esriMeters = 9
        esriKilometers = 10
        esriDecimalDegrees = 11
    End Enum

End Namespace
