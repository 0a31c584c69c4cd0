-- The members' database: the Users table that Mono's SqliteMembershipProvider reads and writes.
-- The start script makes aspnetdb.sqlite from this file when it is missing.
CREATE TABLE Users (pId TEXT PRIMARY KEY, Username TEXT NOT NULL, ApplicationName TEXT NOT NULL, Email TEXT, Comment TEXT,
    Password TEXT NOT NULL, PasswordQuestion TEXT, PasswordAnswer TEXT, IsApproved INTEGER, LastActivityDate DATETIME,
    LastLoginDate DATETIME, LastPasswordChangedDate DATETIME, CreationDate DATETIME, IsLockedOut INTEGER,
    LastLockedOutDate DATETIME, FailedPasswordAttemptCount INTEGER, FailedPasswordAttemptWindowStart DATETIME,
    FailedPasswordAnswerAttemptCount INTEGER, FailedPasswordAnswerAttemptWindowStart DATETIME);
