-- The security editor's database: projects and their permissions.
CREATE TABLE SFSProjects (
    sproj_pk INTEGER PRIMARY KEY AUTOINCREMENT,
    sproj_Name NVARCHAR(80) NOT NULL,
    sproj_Description NVARCHAR(500) NOT NULL DEFAULT '',
    sproj_SecurityKey NVARCHAR(30) NOT NULL DEFAULT '',
    sproj_Version INT NOT NULL DEFAULT 0
);

CREATE TABLE SFSPermissions (
    pm_pk INTEGER PRIMARY KEY AUTOINCREMENT,
    pm_sproj_pk INT NOT NULL REFERENCES SFSProjects (sproj_pk),
    pm_Category NVARCHAR(80) NOT NULL DEFAULT '',
    pm_Key NVARCHAR(80) NOT NULL,
    pm_Description NVARCHAR(500) NOT NULL DEFAULT '',
    pm_BlockedAction INT NOT NULL DEFAULT 0,
    pm_BlockedMsgOrKey NVARCHAR(500) NOT NULL DEFAULT '',
    pm_AlwaysAuditApp BIT NOT NULL DEFAULT 0,
    pm_AlwaysAuditData BIT NOT NULL DEFAULT 0,
    pm_DontAllowReadOnly BIT NOT NULL DEFAULT 0,
    pm_version INT NOT NULL DEFAULT 0
);
