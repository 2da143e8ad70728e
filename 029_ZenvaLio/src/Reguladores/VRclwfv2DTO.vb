Namespace Reguladores

    Public Class VRclwfv2DTO

        ''' <summary>
        ''' Properties with no access modifier are Public in a VB class, like the Public ones
        ''' elsewhere.
        ''' </summary>
        Property MODELO As String

        Property B As Integer
        Property H As Integer

        Property NW As Integer

        Property VZU As Integer

        Property AP As Integer

        Property VS As Double

        Property VZUmin As Integer ' = !VZUmin --> Min Volumenstrom 
        Property VZUmax As Integer ' = !VZUmax --> Max Volumenstrom 
        Property VSmin As Integer ' = !Vsmin --> Min Volumenstrom "schallopt. (ohne Schalldämpfer)" = !RV
        Property VSmax As Integer ' = !Vsmax --> Max Volumenstrom mit Schalldämpfer
        ''' <summary>
        ''' The eight bands from 63 Hz to 8000 Hz run in ascending order; LWAst is their A-weighted
        ''' total.
        ''' </summary>
        Property F63str As Integer ' = !F63str --> LWAokt 63 Hz 
        Property F125str As Integer ' = !F125str --> LWAokt125 Hz
        Property F250str As Integer ' = !F250str --> LWAokt 250 Hz
        Property F500str As Integer ' = !F500str --> LWAokt 500 Hz
        Property F1000str As Integer ' = !F1000str --> LWAokt 1000 Hz
        Property F2000str As Integer ' = !F2000str --> LWAokt 2000 Hz 
        Property F4000str As Integer ' = !F4000str --> LWAokt 4000 Hz
        Property F8000str As Integer ' = !F8000str --> LWAokt 8000 Hz
        Property LWAst As Integer ' = !LWAst --> LWA A-bewert. Nat-Schallleistungspegel (bei Rechteckregler)
        Property LPst As Integer ' = !Schalldruckpegel 1 m Abstand Institut A Bewertet

    End Class


    Public Class DruckverlustMinDTO
        ''' <summary>
        ''' Defaults are set here, so a new instance starts with G = 1.2 and T = 20 rather than 0.
        ''' An object initializer runs after this and can overwrite them.
        ''' </summary>
        Sub New()
            G = 1.2
            T = 20
        End Sub

        Property G As Double
        Property T As Integer
    End Class

    Public Class DruckverlustMaxDTO

    End Class

    Public Class SchallleistungspegelDTO

    End Class

    Public Class SchallleistungspegelOktavDTO

    End Class

End Namespace
