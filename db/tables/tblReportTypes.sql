-- Report types, numbered as MiveNex numbers them in the IDs it looks reports up by (01 SYNOP,
-- 02 METAR ... 07 MINMAX; the BUFR types follow). The two-digit number is the middle part of a
-- ReportID: <WMO code><type number><dt>.
CREATE TABLE tblReportTypes (
    ReportTypeID int NOT NULL PRIMARY KEY,
    ReportTypeName nvarchar(50) NOT NULL
)
GO
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (1, N'SYNOP')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (2, N'METAR')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (3, N'METARHALFHOUR')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (4, N'SPECI')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (5, N'BOUY')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (6, N'CLIMAT')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (7, N'MINMAX')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (8, N'SYNOP_BUFR')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (9, N'METAR_BUFR')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (10, N'METARHALFHOUR_BUFR')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (11, N'SPECI_BUFR')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (12, N'BOUY_BUFR')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (13, N'CLIMAT_BUFR')
INSERT INTO tblReportTypes (ReportTypeID, ReportTypeName) VALUES (14, N'MINMAX_BUFR')
GO
