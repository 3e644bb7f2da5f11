' Code-behind for the page that edits which administration areas one security administrator entry
' may use; the entry is either a user or a security group, chosen by session values. On the first
' request the page checks access, loads the stored roles into the check-box tree RadTreeView1, and
' greys out the Password Reset Portal nodes when the license status is 3. It also disables Save
' when the entry covers the current user, when an emergency-access restriction applies, or when
' this is a passive node. Roles are stored as one colon-separated string of 45 "0"/"1" flags.
' PopulateFields and SaveButton_Click must agree on the position of every flag. The pieces share
' the session keys SecurityAdminID, UserSGType, UserSGID, UserID and ValidStatus.
Imports System.Data
Imports System.Drawing
Imports Telerik.Web.UI
Imports Passwordstate

Partial Class admin_securityadmins_edit
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Everything here runs only on the first request, not on postbacks. The order matters: the
    ''' access check comes first, then the tree is filled, then license greying is applied, then the
    ''' Save restrictions are layered on. Each restriction can only turn Save off, and none turns it
    ''' back on.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Page.IsPostBack = False Then

            Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            litHead.Text = Environment.NewLine + Common.ReturnCSSStyling()

            ' Redirect with True ends the response at once. A caller without the Security
            ' Administrators role therefore never reaches PopulateFields or the Save setup below.
            If SecurityAdmin.QueryIfSecurityAdminRole("PS Security Administrators") = False Then
                Response.Redirect("/error/nonsecurityadmin.aspx", True)
            End If

            ' Populate all the necessary form fields with appropriate data
            PopulateFields()

            ' Disable any menu nodes we need to, based on License validity
            DisableNodes()

            ' We only want to disable the save button in the scenarios where current user is trying to edit their own record
            ' So we want to allow a Security Admin to remove another users Security Admin role if they need to
            Dim IsMember As Boolean = False
            ' A group entry counts as the current user's own record when the user is a member of
            ' that group. Membership is looked up by the group id in UserSGID and the user id in
            ' UserID.
            If Session("UserSGType") = "SecurityGroup" Then

                ' In this scenario we need to check if the current logged on User has been added to a Security Group that has a Security Admin role.. undoubtably it will
                ' because they created this Security Group that has a Security Admin role
                IsMember = SecurityGroup.QueryIfUserExistsInSecurityGroupsMembership(CType(Session("UserSGID"), Integer), CType(Session("UserID"), String))

                ' Turning Save off takes three steps. Enabled stops the server event,
                ' OnClientClick = Nothing removes any client script, and the CSS class makes the
                ' link look disabled. The same three-step pattern is repeated in every block
                ' below.
                If IsMember = True Then
                    OwnRecordLabel.Visible = True
                    SaveButton.Enabled = False
                    SaveButton.OnClientClick = Nothing
                    SaveButton.CssClass = "stLink2_Disabled"
                End If

            Else

                ' For a user entry, the record is the user's own when UserSGID holds the same
                ' value as the current UserID. This stops administrators from changing their own
                ' roles, while still letting them change someone else's.
                If Session("UserID") = Session("UserSGID") Or IsMember = True Then
                    OwnRecordLabel.Visible = True
                    SaveButton.Enabled = False
                    SaveButton.OnClientClick = Nothing
                    SaveButton.CssClass = "stLink2_Disabled"
                End If

            End If

            ' This applies only to the built-in emergency access account. Save is blocked for it
            ' unless the ChangeSecAdminRoles restricted feature reports True.
            If Session("UserID") = "Passwordstate\EmergencyAccess" Then

                If RestrictedFeatures.QueryRestrictedFeature("ChangeSecAdminRoles") = False Then

                    SaveButton.Enabled = False
                    SaveButton.OnClientClick = Nothing
                    ' The tooltip is cleared and then replaced, so the restriction message is the
                    ' only text shown on hover.
                    SaveButton.ToolTip = ""
                    SaveButton.ToolTip = "A Restricted Feature setting is preventing access to this menu, which can be found on the Administration -> Feature Access screen."
                    SaveButton.CssClass = "stLink2_Disabled"

                End If

            End If

            ' When the session marks this server as a passive node, Save is always disabled,
            ' whatever the ownership or feature checks decided.
            If Session("PassiveNode") = True Then
                SaveButton.Enabled = False
                SaveButton.OnClientClick = Nothing
                SaveButton.CssClass = "stLink2_Disabled"
            End If

        End If

    End Sub


    ''' <summary>
    ''' The license is checked again on every first load instead of reusing an older session value.
    ''' This matters when requests are balanced across servers: a status cached on one server would
    ''' be wrong on another.
    ''' </summary>
    Public Sub DisableNodes()

        ' We always just query the License key again, because in the scenario where we are checking it via /Admin/Default.aspx during a balancing / round robin scenario
        ' if the license key is valid on server A, but not on server B, then checking for Session variables set on server A will not work here.
        ' We could potentially check the Session variable first up and then if not found re-query, but for now we'll just leave it out for simplicity
        Dim LicStatus As Integer = PasswordResetPortal.License.ValidateLicenseKey()
        ' The status is stored in the session because DisableNode reads it from there rather than
        ' taking it as a parameter. This line must run before any DisableNode call.
        Session("ValidStatus") = LicStatus

        ' Only status 3 greys out nodes here. Any other status leaves the whole tree enabled. The
        ' first call passes the value "3" and the rest pass the PR node values.
        If LicStatus = 3 Then

            DisableNode("3")

            DisableNode("PR Active Directory Domains")
            DisableNode("PR Auditing")
            DisableNode("PR Auditing Graphs")
            DisableNode("PR Bad Passwords")
            DisableNode("PR Password Policies")
            DisableNode("PR Privileged Account Credentials")
            DisableNode("PR Reporting")
            DisableNode("PR Security Groups")
            DisableNode("PR System Settings")
            DisableNode("PR User Account Management")
            DisableNode("PR Verification Policies")

        End If

    End Sub


    ''' <summary>
    ''' Greys out one tree node and gives it a tooltip that explains why. The node value must exist
    ''' in RadTreeView1, because each FindNodeByValue result is used directly. Status 4 and status 3
    ''' each get their own message. The session value is compared loosely, so the Integer 3 stored
    ''' by DisableNodes matches the string "3".
    ''' </summary>
    Public Sub DisableNode(ByVal NodeName As String)

        ' DisableNodes calls this only when the status is 3. On that path the expired-subscription
        ' message is the one applied.
        If Session("ValidStatus") = "4" Then
            RadTreeView1.FindNodeByValue(NodeName).Enabled = False
            RadTreeView1.FindNodeByValue(NodeName).ForeColor = Color.DarkGray
            RadTreeView1.FindNodeByValue(NodeName).ToolTip = "You must click on Password Reset Portal Administration and complete the initial Setup Wizard"
        ElseIf Session("ValidStatus") = "3" Then
            RadTreeView1.FindNodeByValue(NodeName).Enabled = False
            RadTreeView1.FindNodeByValue(NodeName).ForeColor = Color.DarkGray
            RadTreeView1.FindNodeByValue(NodeName).ToolTip = "Your subscription to this module has expired, preventing access to these menus"
        End If

    End Sub


    ''' <summary>
    ''' Leaves without saving. Changes made in the tree are simply discarded.
    ''' </summary>
    Protected Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Response.Redirect("default.aspx")
    End Sub


    ''' <summary>
    ''' Loads the entry chosen by Session("SecurityAdminID") and shows its name and stored roles.
    ''' The empty second argument is passed to QuerySecurityAdmins as it stands.
    ''' </summary>
    Public Sub PopulateFields()

        Dim dt As DataTable = SecurityAdmin.QuerySecurityAdmins(Session("SecurityAdminID"), "")
        ' An empty result means the entry was not found. The method name and page path are saved
        ' in FunctionCall for the error page to use.
        If dt.Rows.Count = 0 Then
            System.Web.HttpContext.Current.Session("FunctionCall") = "Page = " + Page.Request.Url.AbsolutePath + ", Method = " + System.Reflection.MethodBase.GetCurrentMethod().Name.ToString()
            ' Redirect with False does not stop execution. dt.Dispose and the rest of Page_Load
            ' still run after this line.
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else
            ' If more than one row comes back, each row overwrites the label and the checks. The
            ' last row is the one that shows.
            For Each dr As DataRow In dt.Rows

                UserSGLabel.Text = dr("UserSecurityGroup").ToString()

                ' Each flag is "0" or "1", and CBool turns these into False and True. The stored
                ' string must hold at least 45 fields, because the highest index read is 44. The
                ' index follows storage order, not the order of the tree. Example: "1:0:0:…"
                ' checks PS Account Discovery only, if the remaining fields are 0.
                Dim Roles() As String = dr("Roles").ToString.Split(":"c)
                RadTreeView1.FindNodeByValue("PS Account Discovery").Checked = CBool(Roles(0))
                RadTreeView1.FindNodeByValue("PS Active Directory Domains").Checked = CBool(Roles(1))
                RadTreeView1.FindNodeByValue("PS Auditing").Checked = CBool(Roles(2))
                RadTreeView1.FindNodeByValue("PS Auditing Graphs").Checked = CBool(Roles(3))
                RadTreeView1.FindNodeByValue("PS Authorized Web Servers").Checked = CBool(Roles(4))
                RadTreeView1.FindNodeByValue("PS Backups and Upgrades").Checked = CBool(Roles(5))
                RadTreeView1.FindNodeByValue("PS Bad Passwords").Checked = CBool(Roles(6))
                RadTreeView1.FindNodeByValue("PS Browser Extension Settings").Checked = CBool(Roles(7))
                RadTreeView1.FindNodeByValue("PS Email Notification Groups").Checked = CBool(Roles(8))
                RadTreeView1.FindNodeByValue("PS Email Templates").Checked = CBool(Roles(9))
                RadTreeView1.FindNodeByValue("PS Emergency Access").Checked = CBool(Roles(10))
                RadTreeView1.FindNodeByValue("PS Encryption Keys").Checked = CBool(Roles(11))
                RadTreeView1.FindNodeByValue("PS Error Console").Checked = CBool(Roles(12))
                RadTreeView1.FindNodeByValue("PS Export All Passwords").Checked = CBool(Roles(13))
                ' High Availability Nodes is read from index 44, the last field, even though it
                ' sits among the lower PS entries on screen.
                RadTreeView1.FindNodeByValue("PS High Availability Nodes").Checked = CBool(Roles(44))
                RadTreeView1.FindNodeByValue("PS Host Types & Operating Systems").Checked = CBool(Roles(14))
                RadTreeView1.FindNodeByValue("PS Images and Account Types").Checked = CBool(Roles(15))
                RadTreeView1.FindNodeByValue("PS License Information").Checked = CBool(Roles(16))
                RadTreeView1.FindNodeByValue("PS Menu Access").Checked = CBool(Roles(17))
                RadTreeView1.FindNodeByValue("PS Password Folders").Checked = CBool(Roles(18))
                RadTreeView1.FindNodeByValue("PS Password Generator Policies").Checked = CBool(Roles(19))
                RadTreeView1.FindNodeByValue("PS Password Lists").Checked = CBool(Roles(20))
                RadTreeView1.FindNodeByValue("PS Password List Templates").Checked = CBool(Roles(21))
                RadTreeView1.FindNodeByValue("PS Password Strength Policies").Checked = CBool(Roles(22))
                ' Privileged Account Credentials sits at index 24 and PowerShell Scripts at 23.
                ' The lines are out of order here, but the indices match the order in which
                ' SaveButton_Click joins the fields.
                RadTreeView1.FindNodeByValue("PS Privileged Account Credentials").Checked = CBool(Roles(24))
                RadTreeView1.FindNodeByValue("PS PowerShell Scripts").Checked = CBool(Roles(23))
                ' Index 41 (Remote Sessions) and indices 42 and 43 (PR Bad Passwords, PR Password
                ' Policies) sit after the original PR block. The write order in SaveButton_Click
                ' keeps the same placement.
                RadTreeView1.FindNodeByValue("PS Remote Sessions").Checked = CBool(Roles(41))
                RadTreeView1.FindNodeByValue("PS Reporting").Checked = CBool(Roles(25))
                RadTreeView1.FindNodeByValue("PS Security Administrators").Checked = CBool(Roles(26))
                RadTreeView1.FindNodeByValue("PS Security Groups").Checked = CBool(Roles(27))
                RadTreeView1.FindNodeByValue("PS System Settings").Checked = CBool(Roles(28))
                RadTreeView1.FindNodeByValue("PS User Accounts").Checked = CBool(Roles(29))
                RadTreeView1.FindNodeByValue("PS User Account Policies").Checked = CBool(Roles(30))
                RadTreeView1.FindNodeByValue("RS Site Locations").Checked = CBool(Roles(31))
                RadTreeView1.FindNodeByValue("PR Active Directory Domains").Checked = CBool(Roles(32))
                RadTreeView1.FindNodeByValue("PR Auditing").Checked = CBool(Roles(33))
                RadTreeView1.FindNodeByValue("PR Auditing Graphs").Checked = CBool(Roles(34))
                RadTreeView1.FindNodeByValue("PR Bad Passwords").Checked = CBool(Roles(42))
                RadTreeView1.FindNodeByValue("PR Password Policies").Checked = CBool(Roles(43))
                RadTreeView1.FindNodeByValue("PR Privileged Account Credentials").Checked = CBool(Roles(35))
                RadTreeView1.FindNodeByValue("PR Reporting").Checked = CBool(Roles(36))
                RadTreeView1.FindNodeByValue("PR Security Groups").Checked = CBool(Roles(37))
                RadTreeView1.FindNodeByValue("PR System Settings").Checked = CBool(Roles(38))
                RadTreeView1.FindNodeByValue("PR User Account Management").Checked = CBool(Roles(39))
                RadTreeView1.FindNodeByValue("PR Verification Policies").Checked = CBool(Roles(40))

            Next

        End If

        ' This runs on both branches, including after the non-ending redirect above.
        dt.Dispose()

    End Sub


    ''' <summary>
    ''' Reads each node's checked state, joins the states into the 45-field role string, saves it
    ''' under the current session entry and returns to the list. Everything comes from session
    ''' values, so the posted form cannot choose which entry is updated.
    ''' </summary>
    Protected Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        Dim PSAccountDiscovery As String = ""
        Dim PSActiveDirectoryDomains As String = ""
        Dim PSAuditing As String = ""
        Dim PSAuditingGraphs As String = ""
        Dim PSAuthorizedWebServers As String = ""
        Dim PSBackupsAndUpgrades As String = ""
        Dim PSBadPasswords As String = ""
        Dim PSBrowserExtensionSettings As String = ""
        Dim PSEmailNotificationGroups As String = ""
        Dim PSEmailTemplates As String = ""
        Dim PSEmergencyAccess As String = ""
        Dim PSEncryptionKeys As String = ""
        Dim PSErrorConsole As String = ""
        Dim PSExportAllPasswords As String = ""
        Dim PSHostTypesOperatingSystems As String = ""
        Dim PSImagesAndAccountTypes As String = ""
        Dim PSLicenseInformation As String = ""
        Dim PSMenuAccess As String = ""
        Dim PSPasswordFolders As String = ""
        Dim PSPasswordGeneratorPolicies As String = ""
        Dim PSPasswordLists As String = ""
        Dim PSPasswordListTemplates As String = ""
        Dim PSPasswordStrengthPolicies As String = ""
        Dim PSPrivilegedAccountCredentials As String = ""
        Dim PSPowerShellScripts As String = ""
        Dim PSReporting As String = ""
        Dim PSSecurityAdministrators As String = ""
        Dim PSSecurityGroups As String = ""
        Dim PSSystemSettings As String = ""
        Dim PSUserAccounts As String = ""
        Dim PSUserAccountPolicies As String = ""
        Dim PSRemoteSessions As String = ""
        Dim PSHighAvailabilityNodes As String = ""
        Dim RSSiteLocations As String = ""

        ' Convert.ToInt32 turns True into 1 and False into 0, and CType then makes that "1" or
        ' "0". That is the form PopulateFields reads back with CBool.
        PSAccountDiscovery = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Account Discovery").Checked), String)
        PSActiveDirectoryDomains = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Active Directory Domains").Checked), String)
        PSAuditing = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Auditing").Checked), String)
        PSAuditingGraphs = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Auditing Graphs").Checked), String)
        PSAuthorizedWebServers = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Authorized Web Servers").Checked), String)
        PSBackupsAndUpgrades = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Backups and Upgrades").Checked), String)
        PSBadPasswords = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Bad Passwords").Checked), String)
        PSBrowserExtensionSettings = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Browser Extension Settings").Checked), String)
        PSEmailNotificationGroups = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Email Notification Groups").Checked), String)
        PSEmailTemplates = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Email Templates").Checked), String)
        PSEmergencyAccess = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Emergency Access").Checked), String)
        PSEncryptionKeys = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Encryption Keys").Checked), String)
        PSErrorConsole = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Error Console").Checked), String)
        PSExportAllPasswords = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Export All Passwords").Checked), String)
        PSHostTypesOperatingSystems = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Host Types & Operating Systems").Checked), String)
        PSImagesAndAccountTypes = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Images and Account Types").Checked), String)
        PSLicenseInformation = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS License Information").Checked), String)
        PSMenuAccess = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Menu Access").Checked), String)
        PSPasswordFolders = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Password Folders").Checked), String)
        PSPasswordGeneratorPolicies = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Password Generator Policies").Checked), String)
        PSPasswordLists = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Password Lists").Checked), String)
        PSPasswordListTemplates = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Password List Templates").Checked), String)
        ' Assignment order here does not matter. Only the join order below fixes each flag's
        ' position.
        PSPowerShellScripts = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS PowerShell Scripts").Checked), String)
        PSPasswordStrengthPolicies = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Password Strength Policies").Checked), String)
        PSPrivilegedAccountCredentials = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Privileged Account Credentials").Checked), String)
        PSReporting = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Reporting").Checked), String)
        PSSecurityAdministrators = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Security Administrators").Checked), String)
        PSSecurityGroups = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Security Groups").Checked), String)
        PSSystemSettings = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS System Settings").Checked), String)
        PSUserAccounts = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS User Accounts").Checked), String)
        PSUserAccountPolicies = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS User Account Policies").Checked), String)
        PSRemoteSessions = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS Remote Sessions").Checked), String)
        PSHighAvailabilityNodes = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PS High Availability Nodes").Checked), String)
        RSSiteLocations = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("RS Site Locations").Checked), String)

        Dim PRActiveDirectoryDomains As String = ""
        Dim PRAuditing As String = ""
        Dim PRAuditingGraphs As String = ""
        Dim PRBadPasswords As String = ""
        Dim PRPasswordPolicies As String = ""
        Dim PRPrivilegedAccountCredentials As String = ""
        Dim PRReporting As String = ""
        Dim PRSecurityGroups As String = ""
        Dim PRSystemSettings As String = ""
        Dim PRUserAccountManagement As String = ""
        Dim PRVerificationPolicies As String = ""

        PRActiveDirectoryDomains = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PR Active Directory Domains").Checked), String)
        PRAuditing = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PR Auditing").Checked), String)
        PRAuditingGraphs = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PR Auditing Graphs").Checked), String)
        PRBadPasswords = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PR Bad Passwords").Checked), String)
        PRPasswordPolicies = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PR Password Policies").Checked), String)
        PRPrivilegedAccountCredentials = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PR Privileged Account Credentials").Checked), String)
        PRReporting = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PR Reporting").Checked), String)
        PRSecurityGroups = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PR Security Groups").Checked), String)
        PRSystemSettings = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PR System Settings").Checked), String)
        PRUserAccountManagement = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PR User Account Management").Checked), String)
        PRVerificationPolicies = CType(Convert.ToInt32(RadTreeView1.FindNodeByValue("PR Verification Policies").Checked), String)

        Dim Roles As String = ""
        ' The first join writes indices 0 to 13, from Account Discovery through Export All
        ' Passwords.
        Roles = PSAccountDiscovery + ":" + PSActiveDirectoryDomains + ":" + PSAuditing + ":" + PSAuditingGraphs + ":" + PSAuthorizedWebServers + ":" + PSBackupsAndUpgrades + ":" + PSBadPasswords + ":" + PSBrowserExtensionSettings + ":" + PSEmailNotificationGroups + ":" + PSEmailTemplates + ":" + PSEmergencyAccess + ":" + PSEncryptionKeys + ":" + PSErrorConsole + ":" + PSExportAllPasswords

        ' This join writes indices 14 to 30. Strength Policies goes at 22 before PowerShell
        ' Scripts at 23, and Privileged Account Credentials follows at 24, exactly as
        ' PopulateFields reads them.
        Roles = Roles + ":" + PSHostTypesOperatingSystems + ":" + PSImagesAndAccountTypes + ":" + PSLicenseInformation + ":" + PSMenuAccess + ":" + PSPasswordFolders + ":" + PSPasswordGeneratorPolicies + ":" + PSPasswordLists + ":" + PSPasswordListTemplates + ":" + PSPasswordStrengthPolicies + ":" + PSPowerShellScripts + ":" + PSPrivilegedAccountCredentials + ":" + PSReporting + ":" + PSSecurityAdministrators + ":" + PSSecurityGroups + ":" + PSSystemSettings + ":" + PSUserAccounts + ":" + PSUserAccountPolicies

        ' The last join writes index 31 (Site Locations), indices 32 to 40 (the first PR block),
        ' then 41 Remote Sessions, 42 and 43 for the later PR entries, and 44 High Availability
        ' Nodes. That gives 45 fields and 44 separators. Example: if only Account Discovery and
        ' High Availability Nodes are checked, the result is "1" followed by 43 ":0" fields and
        ' then ":1". A new role should be added at the end and also read in PopulateFields.
        Roles = Roles + ":" + RSSiteLocations + ":" + PRActiveDirectoryDomains + ":" + PRAuditing + ":" + PRAuditingGraphs + ":" + PRPrivilegedAccountCredentials + ":" + PRReporting + ":" + PRSecurityGroups + ":" + PRSystemSettings + ":" + PRUserAccountManagement + ":" + PRVerificationPolicies + ":" + PSRemoteSessions + ":" + PRBadPasswords + ":" + PRPasswordPolicies + ":" + PSHighAvailabilityNodes

        ' The type, id and name come from the session values set for this entry. The roles string
        ' is the only value taken from the posted tree.
        SecurityAdmin.UpdateSecurityAdministratorRole(Session("SecurityAdminID"), Session("UserSGType"), Session("UserSGID"), Session("UserOrSecurityGroupName"), Roles)

        ' The redirect comes after the update, so the list page shows the saved roles.
        Response.Redirect("default.aspx")

    End Sub

End Class
