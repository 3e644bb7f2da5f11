-- The site's database (SQLite). The start command creates App_Data/Security.db from this file.

-- One row a user or security group holding administration roles. UserSGType is 'User' (UserSGID
-- is the UserID) or 'SecurityGroup' (UserSGID is the group's id). Roles is 45 flags, "1" or "0",
-- joined by colons.
CREATE TABLE SecurityAdmins (
    SecurityAdminID INTEGER PRIMARY KEY,
    UserSGType TEXT NOT NULL,
    UserSGID TEXT NOT NULL,
    UserSecurityGroup TEXT NOT NULL,
    Roles TEXT NOT NULL
);

CREATE TABLE SecurityGroupMembership (
    SecurityGroupID INTEGER NOT NULL,
    UserID TEXT NOT NULL
);

-- A feature named here is restricted.
CREATE TABLE RestrictedFeatures (
    Feature TEXT PRIMARY KEY
);

-- At most one row.
CREATE TABLE SystemSettings (
    CustomCSS TEXT
);
