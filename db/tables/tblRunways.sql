CREATE TABLE tblRunways (
    RunwayID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    WMOCode bigint NOT NULL,
    BandNo nvarchar(10) NULL,
    Direction nvarchar(10) NULL,
    ParallelID nvarchar(10) NULL
)
