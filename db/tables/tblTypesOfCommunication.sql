CREATE TABLE tblTypesOfCommunication (
    TypeOfCommunicationID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TypeOfCommunicationName nvarchar(50) NOT NULL
)
GO
INSERT INTO tblTypesOfCommunication (TypeOfCommunicationName) VALUES (N'LAN')
INSERT INTO tblTypesOfCommunication (TypeOfCommunicationName) VALUES (N'DialUp')
GO
