CREATE PROCEDURE usp_tblMiscellaneous_Sent
    @reportID nvarchar(50),
    @ReportTypeName nvarchar(50)
AS
BEGIN
    -- The report (key: WMO code, two-digit type number, dt) once a sender has marked it sent.
    SELECT MiscellaneousID, dt, ReportTypeName
    FROM tblMiscellaneous
    WHERE ReportTypeName = @ReportTypeName AND SentToSwitch = 1
      AND CONCAT(WMOCode, CASE ReportTypeName WHEN 'SYNOP' THEN '01' WHEN 'METAR' THEN '02' WHEN 'METARHALFHOUR' THEN '03' WHEN 'SPECI' THEN '04' WHEN 'BOUY' THEN '05' WHEN 'CLIMAT' THEN '06' WHEN 'MINMAX' THEN '07' ELSE '00' END, dt) = @reportID
END
