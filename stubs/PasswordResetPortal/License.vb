' Stand-in for the maker's licence validation of the Password Reset Portal module, which can't be
' had here. It always refuses: status 3, the subscription has expired. No key, setting, date or
' start makes it pass.
Namespace PasswordResetPortal

    Public Class License

        Public Shared Function ValidateLicenseKey() As Integer
            Return 3
        End Function

    End Class

End Namespace
