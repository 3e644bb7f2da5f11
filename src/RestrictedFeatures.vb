Namespace Passwordstate

    Public Class RestrictedFeatures

        ''' <summary>
        ''' False when the feature is stored as restricted, True otherwise.
        ''' </summary>
        Public Shared Function QueryRestrictedFeature(ByVal Feature As String) As Boolean

            Return Common.QueryData("SELECT Feature FROM RestrictedFeatures WHERE Feature = @p0", Feature).Rows.Count = 0

        End Function

    End Class

End Namespace
