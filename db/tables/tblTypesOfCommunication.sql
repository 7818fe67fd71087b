CREATE TABLE tblTypesOfCommunication (
    TypeOfCommunicationID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TypeOfCommunicationName nvarchar(50) NOT NULL
)
