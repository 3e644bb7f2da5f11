Imports System.Web

Namespace Passwordstate

    ''' <summary>
    ''' Roles live as one colon-separated string of flags per record, one field per entry of
    ''' RoleOrder, so a role is found by its position in that order and never by name; every read
    ''' and write goes through Common.QueryData with bound values.
    ''' </summary>
    Public Class SecurityAdmin

        ''' <summary>
        ''' The 45 role flags in storage order: the order in which the edit page's SaveButton_Click
        ''' joins them into the Roles string.
        ''' </summary>
        Private Shared ReadOnly RoleOrder() As String = {
            "PS Account Discovery", "PS Active Directory Domains", "PS Auditing", "PS Auditing Graphs",
            "PS Authorized Web Servers", "PS Backups and Upgrades", "PS Bad Passwords", "PS Browser Extension Settings",
            "PS Email Notification Groups", "PS Email Templates", "PS Emergency Access", "PS Encryption Keys",
            "PS Error Console", "PS Export All Passwords", "PS Host Types & Operating Systems", "PS Images and Account Types",
            "PS License Information", "PS Menu Access", "PS Password Folders", "PS Password Generator Policies",
            "PS Password Lists", "PS Password List Templates", "PS Password Strength Policies", "PS PowerShell Scripts",
            "PS Privileged Account Credentials", "PS Reporting", "PS Security Administrators", "PS Security Groups",
            "PS System Settings", "PS User Accounts", "PS User Account Policies", "RS Site Locations",
            "PR Active Directory Domains", "PR Auditing", "PR Auditing Graphs", "PR Privileged Account Credentials",
            "PR Reporting", "PR Security Groups", "PR System Settings", "PR User Account Management",
            "PR Verification Policies", "PS Remote Sessions", "PR Bad Passwords", "PR Password Policies",
            "PS High Availability Nodes"}

        ''' <summary>
        ''' Whether the signed-on user holds the role, through their own record or the record of
        ''' any security group they belong to.
        ''' </summary>
        Public Shared Function QueryIfSecurityAdminRole(ByVal RoleName As String) As Boolean

            ' A name that is not in RoleOrder gives -1, and the bounds test below then treats it
            ' as not held instead of indexing out of range; "PS Security Administrators", for
            ' example, gives 26, the 27th field.
            Dim Position As Integer = Array.IndexOf(RoleOrder, RoleName)
            ' The session's user id is bound once as @p0 and serves both branches; the group ids
            ' are cast to text so that they match a UserSGID held as text, such as '7' for group
            ' 7.
            Dim dt As DataTable = Common.QueryData("SELECT Roles FROM SecurityAdmins WHERE (UserSGType = 'User' AND UserSGID = @p0) OR (UserSGType = 'SecurityGroup' AND UserSGID IN (SELECT CAST(SecurityGroupID AS TEXT) FROM SecurityGroupMembership WHERE UserID = @p0))", HttpContext.Current.Session("UserID"))

            ' The rows are not merged: the user's own record and each group record are tested one
            ' by one.
            For Each dr As DataRow In dt.Rows
                ' "0:0:1" splits into three fields, so with Position 2 the role is held, while
                ' with Position 3 the string is too short and the role counts as not held.
                Dim Roles() As String = dr("Roles").ToString().Split(":"c)
                If Position >= 0 AndAlso Position < Roles.Length AndAlso Roles(Position) = "1" Then
                    ' One row with "1" at the position is enough; a "0" in any other row cannot
                    ' take the role away.
                    Return True
                End If
            Next
            ' Reached when there is no matching row at all, or when no row has "1" at the
            ' position.
            Return False

        End Function

        ''' <summary>
        ''' The record with that id; a Filter other than "" narrows it by name.
        ''' </summary>
        Public Shared Function QuerySecurityAdmins(ByVal SecurityAdminID As String, ByVal Filter As String) As DataTable

            ' "@p1 = ''" makes an empty Filter skip the LIKE, and a Filter of "ob" keeps a record
            ' named "Bob"; an unknown id gives an empty table, not an error.
            Return Common.QueryData("SELECT SecurityAdminID, UserSGType, UserSGID, UserSecurityGroup, Roles FROM SecurityAdmins WHERE SecurityAdminID = @p0 AND (@p1 = '' OR UserSecurityGroup LIKE '%' || @p1 || '%')", SecurityAdminID, Filter)

        End Function

        ''' <summary>
        ''' Overwrites the record's type, id, name and whole Roles string at once, so Roles must be
        ''' the full colon-joined flag list in RoleOrder's order, because QueryIfSecurityAdminRole
        ''' reads each flag back by position.
        ''' </summary>
        Public Shared Sub UpdateSecurityAdministratorRole(ByVal SecurityAdminID As String, ByVal UserSGType As String, ByVal UserSGID As String, ByVal UserOrSecurityGroupName As String, ByVal Roles As String)

            ' QueryData is called only for its effect: an UPDATE gives no rows, and an id that
            ' matches no record changes nothing and raises no error.
            Common.QueryData("UPDATE SecurityAdmins SET UserSGType = @p1, UserSGID = @p2, UserSecurityGroup = @p3, Roles = @p4 WHERE SecurityAdminID = @p0", SecurityAdminID, UserSGType, UserSGID, UserOrSecurityGroupName, Roles)

        End Sub

    End Class

End Namespace
