-- Schema and seed of the site's SQLite database; the start command creates App_Data/IxviNo.db from it.
CREATE TABLE Profile (
    TravellerName TEXT PRIMARY KEY,
    FirstName TEXT,
    LastName TEXT,
    Description TEXT,
    DoB TEXT,
    Picture TEXT,
    LastUploadDate TEXT
);

CREATE TABLE Photolist (
    PhotoID INTEGER PRIMARY KEY AUTOINCREMENT,
    PhotoName TEXT NOT NULL,
    Tag TEXT NOT NULL,
    TravellerName TEXT NOT NULL REFERENCES Profile (TravellerName),
    Picture TEXT NOT NULL,
    UploadDate TEXT
);

-- Members, as Mono's SqliteMembershipProvider reads and writes them.
CREATE TABLE Users (
    pId TEXT PRIMARY KEY,
    Username TEXT NOT NULL,
    ApplicationName TEXT NOT NULL,
    Email TEXT,
    Comment TEXT,
    Password TEXT NOT NULL,
    PasswordQuestion TEXT,
    PasswordAnswer TEXT,
    IsApproved INTEGER NOT NULL DEFAULT 1,
    LastActivityDate DATETIME,
    LastLoginDate DATETIME,
    LastPasswordChangedDate DATETIME,
    CreationDate DATETIME,
    IsOnLine INTEGER NOT NULL DEFAULT 0,
    IsLockedOut INTEGER NOT NULL DEFAULT 0,
    LastLockedOutDate DATETIME,
    FailedPasswordAttemptCount INTEGER NOT NULL DEFAULT 0,
    FailedPasswordAttemptWindowStart DATETIME,
    FailedPasswordAnswerAttemptCount INTEGER NOT NULL DEFAULT 0,
    FailedPasswordAnswerAttemptWindowStart DATETIME
);

INSERT INTO Profile VALUES
    ('alice', 'Alice', 'Martin', 'Walks coasts and climbs hills.', '1990-04-12', 'Pictures/alice.png', '01/12/2026 09:30:00'),
    ('bob', 'Bob', 'Keller', 'Takes the night train to any city.', '1985-11-03', 'Pictures/bob.png', '05/12/2026 18:10:00'),
    ('carol', 'Carol', 'Nguyen', 'Hikes where the maps end.', '1993-07-28', 'Pictures/carol.png', '08/12/2026 07:45:00');

INSERT INTO Photolist (PhotoName, Tag, TravellerName, Picture, UploadDate) VALUES
    ('Sunrise over the bay', 'Beach', 'alice', 'Pictures/photo1.png', '01/12/2026 09:30:00'),
    ('Old harbour', 'City', 'bob', 'Pictures/photo2.png', '02/12/2026 12:00:00'),
    ('Glacier trail', 'Mountain', 'carol', 'Pictures/photo3.png', '03/12/2026 15:20:00'),
    ('Dunes at noon', 'Beach', 'bob', 'Pictures/photo4.png', '04/12/2026 13:05:00'),
    ('Night market', 'City', 'bob', 'Pictures/photo5.png', '05/12/2026 18:10:00'),
    ('Summit cairn', 'Mountain', 'alice', 'Pictures/photo6.png', '06/12/2026 11:40:00'),
    ('Rock pools', 'Beach', 'carol', 'Pictures/photo7.png', '07/12/2026 16:55:00'),
    ('Valley fog', 'Mountain', 'carol', 'Pictures/photo8.png', '08/12/2026 07:45:00');

-- Each traveller is a member; passwordFormat is Clear, so Password holds the password itself.
INSERT INTO Users (pId, Username, ApplicationName, Email, Password, CreationDate, LastPasswordChangedDate) VALUES
    ('0b3a8e2e-1c1f-4a53-9d52-6a6f1f2c0001', 'alice', '/', 'alice@example.org', 'alice#pass', datetime('now'), datetime('now')),
    ('0b3a8e2e-1c1f-4a53-9d52-6a6f1f2c0002', 'bob', '/', 'bob@example.org', 'bob#pass1', datetime('now'), datetime('now')),
    ('0b3a8e2e-1c1f-4a53-9d52-6a6f1f2c0003', 'carol', '/', 'carol@example.org', 'carol#pass', datetime('now'), datetime('now'));
