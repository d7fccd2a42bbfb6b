' Stand-in for the registration service behind MD.Registration, which cannot be had here.
' It always refuses: every feature answers Disable and the user is told that it needs
' registration. No key, setting or date passes it.
Option Strict On
Option Explicit On

Namespace MD.Registration
    ''' <summary>
    ''' Answers whether a registered feature may be used. This stand-in refuses every feature.
    ''' </summary>
    Public Class RegMain

        Public Enum FeatureStateReturn As Integer
            Enable = 0
            Disable = 1
        End Enum

        ''' <summary>
        ''' Tells the user that the named feature needs registration and answers Disable.
        ''' </summary>
        Public Function FeatureEnable(ByVal FeatureId As Long, ByVal FeatureName As String) As FeatureStateReturn
            MsgBox("""" & FeatureName & """ needs registration. This copy is not registered, so the feature stays off.", _
                   MsgBoxStyle.Information, "Registration")
            Return FeatureStateReturn.Disable
        End Function

    End Class
End Namespace
