Imports Xunit

''' <summary>
''' The page "Modify Security Administrator Roles", through the started site. Alice holds the
''' Security Administrators role on her own record (1) and edits Bob's record (2).
''' </summary>
Public Class EditPageTests
    Implements IClassFixture(Of Site)

    ''' <summary>
    ''' Alice is both the signed-on user and the subject of record 1, so opening record 1 means
    ''' editing her own record.
    ''' </summary>
    Private Const Alice As String = "DEMO\alice"
    ''' <summary>
    ''' The exact tooltip expected on Password Reset Portal nodes; the License stub always answers
    ''' 3, so the page always shows it.
    ''' </summary>
    Private Const Expired As String = "Your subscription to this module has expired, preventing access to these menus"
    Private ReadOnly _site As Site
    Private ReadOnly _browser As Browser
    ''' <summary>
    ''' Bob's flags cover two PS roles, the RS role and two PR roles, so every part of the tree
    ''' starts with something ticked.
    ''' </summary>
    Private ReadOnly _bobRoles As String = Site.Flags("PS Auditing", "PS Remote Sessions", "RS Site Locations", "PR Auditing", "PR Password Policies")

    Public Sub New(ByVal site As Site)
        _site = site
        _browser = New Browser(site)
        ' IClassFixture gives every test the same Site, while xUnit builds this class anew for
        ' each test, so the tables are emptied here and each test starts with only records 1 and
        ' 2.
        site.Execute("DELETE FROM SecurityAdmins; DELETE FROM SecurityGroupMembership; DELETE FROM RestrictedFeatures; DELETE FROM SystemSettings;")
        site.AddRecord(1, "User", Alice, "Alice", Site.Flags("PS Security Administrators"))
        site.AddRecord(2, "User", "DEMO\bob", "Bob", _bobRoles)
    End Sub

    Private Sub OpenBob()
        _browser.Open(Alice, 2, "User", "DEMO\bob", "Bob")
    End Sub

    ''' <summary>
    ''' A save link counts as disabled only when it has the disabled style and no href, so a link
    ''' that is greyed but still clickable fails.
    ''' </summary>
    Private Shared Function Disabled(ByVal tag As String) As Boolean
        Return tag.Contains("stLink2_Disabled") AndAlso Not tag.Contains("href")
    End Function

    <Fact>
    Public Sub OpenTicksEachRoleFromItsFlag()
        OpenBob()
        Assert.Equal(200, _browser.Status)
        Assert.Contains("<span id=""UserSGLabel"" style=""font-weight:bold;"">Bob</span>", _browser.Body)
        Assert.Equal({"PS Auditing", "PS Remote Sessions", "RS Site Locations", "PR Auditing", "PR Password Policies"}.OrderBy(Function(r) r), _browser.Ticked().OrderBy(Function(r) r))
        Assert.False(Disabled(_browser.SaveButton()))
    End Sub

    <Fact>
    Public Sub SaveStoresTheTicksAndKeepsDisabledFlags()
        OpenBob()
        ' Only two PS boxes are posted, so Bob's PS Auditing, PS Remote Sessions and RS Site
        ' Locations flags must be cleared.
        _browser.Post("SaveButton", "PS Account Discovery", "PS High Availability Nodes")
        Assert.Equal(302, _browser.Status)
        Assert.Equal("/admin/securityadmins/default.aspx", _browser.Location)
        ' The PR boxes are disabled and never posted: their stored flags stay.
        Assert.Equal(Site.Flags("PS Account Discovery", "PS High Availability Nodes", "PR Auditing", "PR Password Policies"), _site.Roles(2))
    End Sub

    <Fact>
    Public Sub CancelStoresNothing()
        OpenBob()
        _browser.Post("CancelButton")
        Assert.Equal(302, _browser.Status)
        Assert.Equal("/admin/securityadmins/default.aspx", _browser.Location)
        Assert.Equal(_bobRoles, _site.Roles(2))
    End Sub

    <Fact>
    Public Sub SaveIsDisabledOnTheUsersOwnRecord()
        ' Record 1 names Alice herself, so the page must refuse the save even though she holds the
        ' role.
        _browser.Open(Alice, 1, "User", Alice, "Alice")
        Assert.True(Disabled(_browser.SaveButton()))
        Assert.Contains("You are not allowed to make changes to your own account", _browser.Body)
    End Sub

    <Fact>
    Public Sub GroupNodeTicksAndClearsEveryRoleBeneathIt()
        OpenBob()
        ' A post with no event shows the tree again, as the tick left it.
        _browser.Post("", "1", "PS Auditing", "PS Remote Sessions", "RS Site Locations")
        Dim group1 As String() = Site.RoleOrder.Where(Function(r) r.StartsWith("PS ")).ToArray()
        Assert.Equal(group1.Concat({"1", "RS Site Locations", "PR Auditing", "PR Password Policies"}).OrderBy(Function(r) r), _browser.Ticked().OrderBy(Function(r) r))
        ' Clearing the group: the browser posts every other box still ticked.
        _browser.Post("SaveButton", group1.Concat({"RS Site Locations"}).ToArray())
        Assert.Equal(Site.Flags("RS Site Locations", "PR Auditing", "PR Password Policies"), _site.Roles(2))
    End Sub

    <Fact>
    Public Sub RoleGateLetsInOnlySecurityAdministrators()
        _browser.Request(Browser.EditPath)
        ' With no session user the gate redirects to sign-in, and HttpUtility.UrlEncode writes the
        ' slashes as lowercase %2f.
        Assert.Equal("/logon.aspx?ReturnUrl=%2fadmin%2fsecurityadmins%2fedit.aspx", _browser.Location)

        ' Carol has no record of her own; her group 7 holds the role.
        _site.AddRecord(3, "SecurityGroup", "7", "Admins", Site.Flags("PS Security Administrators"))
        ' Carol appears in no record by name and gets the role only through group 7; Dave's group
        ' 8 is added here so that his refusal below is tested with a group row present.
        _site.Execute("INSERT INTO SecurityGroupMembership VALUES (7, 'DEMO\carol'), (8, 'DEMO\dave')")
        Dim carol As New Browser(_site)
        carol.Open("DEMO\carol", 2, "User", "DEMO\bob", "Bob")
        Assert.Equal(200, carol.Status)

        ' Dave holds other roles, and his group 8 holds none.
        _site.AddRecord(4, "User", "DEMO\dave", "Dave", Site.Flags("PS Auditing", "PS Security Groups"))
        _site.AddRecord(5, "SecurityGroup", "8", "Auditors", Site.Flags("PS Reporting"))
        Dim dave As New Browser(_site)
        dave.Open("DEMO\dave", 2, "User", "DEMO\bob", "Bob")
        ' Neither Dave's own flags nor group 8's flags include PS Security Administrators, so the
        ' gate refuses him.
        Assert.Equal("/error/nonsecurityadmin.aspx", dave.Location)
    End Sub

    <Fact>
    Public Sub MissingRecordGoesToRecordNotFound()
        ' No record has id 99.
        _browser.Open(Alice, 99, "User", "DEMO\nobody", "Nobody")
        Assert.Equal(302, _browser.Status)
        Assert.Equal("/error/recordnotfound.aspx", _browser.Location)
    End Sub

    <Fact>
    Public Sub EveryFlagIsReadBackFromWhereSaveStoresIt()
        ' Six patterns, one a bit of the flag's position, tell all 45 positions apart.
        For Each bit As Integer In Enumerable.Range(0, 6)
            ' Pattern b holds the roles whose index has bit b set; bit 0 gives indexes 1, 3, 5 and
            ' so on, and since any two indexes from 0 to 44 differ in some bit below 64, a flag
            ' read or stored at the wrong position fails at least one pattern.
            Dim pattern As String() = Site.RoleOrder.Where(Function(r, i) (i >> bit And 1) = 1).ToArray()
            Dim others As String() = Site.RoleOrder.Except(pattern).ToArray()
            ' The PR boxes are disabled and keep their stored flags, so they are stored as the pattern.
            _site.Execute("UPDATE SecurityAdmins SET Roles = @p0 WHERE SecurityAdminID = 2", Site.Flags(others.Where(Function(r) Not r.StartsWith("PR ")).Concat(pattern.Where(Function(r) r.StartsWith("PR "))).ToArray()))
            OpenBob()
            _browser.Post("SaveButton", pattern.Where(Function(r) Not r.StartsWith("PR ")).ToArray())
            Assert.Equal(Site.Flags(pattern), _site.Roles(2))
            ' Opening the record again checks the reading side, so each position is tested both
            ' when it is written and when it is read.
            OpenBob()
            Assert.Equal(pattern.OrderBy(Function(r) r), _browser.Ticked().OrderBy(Function(r) r))
        Next
    End Sub

    <Fact>
    Public Sub RefusedLicenceGreysOutThePasswordResetPortalRoles()
        OpenBob()
        ' Node "3" and every PR role node must each carry the expired tooltip, the grey colour and
        ' a disabled box; node "2" and a PS role are checked as counterexamples.
        For Each value As String In {"3"}.Concat(Site.RoleOrder.Where(Function(r) r.StartsWith("PR ")))
            Dim node As String = _browser.Node(value)
            Assert.Contains("title=""" + Expired + """", node)
            Assert.Contains("color:DarkGray", node)
            Assert.Contains("disabled=""disabled""", node)
        Next
        Assert.DoesNotContain("disabled", _browser.Node("PS Auditing"))
        Assert.DoesNotContain("disabled", _browser.Node("2"))
    End Sub

    <Fact>
    Public Sub SaveIsDisabledForOwnGroupsEmergencyAccessWhenRestrictedAndPassiveNodes()
        _site.AddRecord(6, "SecurityGroup", "7", "Admins", Site.Flags("PS Auditing"))
        _site.AddRecord(7, "SecurityGroup", "8", "Auditors", Site.Flags("PS Auditing"))
        ' Alice joins group 7, so record 6 (group 7) becomes her own, while record 7 (group 8)
        ' stays editable.
        _site.Execute("INSERT INTO SecurityGroupMembership VALUES (7, @p0)", Alice)
        _browser.Open(Alice, 6, "SecurityGroup", "7", "Admins")
        Assert.True(Disabled(_browser.SaveButton()))
        Assert.Contains("You are not allowed to make changes to your own account", _browser.Body)
        _browser.Open(Alice, 7, "SecurityGroup", "8", "Auditors")
        Assert.False(Disabled(_browser.SaveButton()))

        Const Emergency As String = "Passwordstate\EmergencyAccess"
        _site.AddRecord(8, "User", Emergency, "Emergency Access", Site.Flags("PS Security Administrators"))
        Dim emergencyBrowser As New Browser(_site)
        emergencyBrowser.Open(Emergency, 2, "User", "DEMO\bob", "Bob")
        Assert.False(Disabled(emergencyBrowser.SaveButton()))
        ' Once ChangeSecAdminRoles is stored as restricted, the emergency access account loses the
        ' save, and the tooltip names the restriction.
        _site.Execute("INSERT INTO RestrictedFeatures VALUES ('ChangeSecAdminRoles')")
        emergencyBrowser.Open(Emergency, 2, "User", "DEMO\bob", "Bob")
        Assert.True(Disabled(emergencyBrowser.SaveButton()))
        Assert.Contains("title=""A Restricted Feature setting is preventing access to this menu", emergencyBrowser.SaveButton())
        ' The restriction is for the emergency access account alone.
        OpenBob()
        Assert.False(Disabled(_browser.SaveButton()))

        Dim passive As New Browser(_site)
        ' A passive node disables the save too, but without the own-account message, which tells
        ' this cause apart from the own-record case.
        passive.Open(Alice, 2, "User", "DEMO\bob", "Bob", passiveNode:="True")
        Assert.True(Disabled(passive.SaveButton()))
        Assert.DoesNotContain("You are not allowed to make changes to your own account", passive.Body)
    End Sub

    <Fact>
    Public Sub StoredCssStylingReachesTheHead()
        OpenBob()
        ' With SystemSettings empty, ReturnCSSStyling returns "", so no style element may appear.
        Assert.DoesNotContain("<style", _browser.Body)
        _site.Execute("INSERT INTO SystemSettings VALUES ('.title { color: navy; }')")
        OpenBob()
        ' The stored CSS must appear unescaped inside a style element within the head.
        Assert.Matches("<head[^>]*>[\s\S]*<style type=""text/css"">\.title \{ color: navy; \}</style>[\s\S]*</head>", _browser.Body)
    End Sub

End Class
