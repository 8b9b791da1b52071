''' <summary>
''' Umrechnung Kelvin/Celsius. Das Gerät rechnet in Kelvin, angezeigt wird in °C. Die Eingabe darf
''' Punkt oder Komma als Dezimalzeichen haben (VCDbl).
''' </summary>
Module TempUtils

    Private Const C_KelvinOffset As Double = 273.15

    Public Function GetCelsius(ByVal sKelvin As String) As Double
        ' Gerundet, damit z. B. 293,15 K als 20 °C erscheint und nicht als 19,999999999999972.
        Return Math.Round(VCDbl(sKelvin) - C_KelvinOffset, 10)
    End Function

    Public Function GetKelvin(ByVal sCelsius As String) As Double
        Return Math.Round(VCDbl(sCelsius) + C_KelvinOffset, 10)
    End Function

End Module
