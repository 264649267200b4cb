CREATE TABLE Logins (LoginID, [Password]);
INSERT INTO Logins VALUES ('admin', 'admin');
