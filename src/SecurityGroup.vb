Namespace Passwordstate

    Public Class SecurityGroup

        Public Shared Function QueryIfUserExistsInSecurityGroupsMembership(ByVal SecurityGroupID As Integer, ByVal UserID As String) As Boolean

            ' True when at least one membership row pairs this group with this user; duplicate
            ' rows still give True.
            Return Common.QueryData("SELECT UserID FROM SecurityGroupMembership WHERE SecurityGroupID = @p0 AND UserID = @p1", SecurityGroupID, UserID).Rows.Count > 0

        End Function

    End Class

End Namespace
