CREATE PROCEDURE usp_tblDaily_Insert_sonati
    @WMOCode bigint,
    @DateTimeMilady datetime,
    @ISComplete bit = 0
AS
BEGIN
    -- The empty row of a day, which the day's observations then fill in.
    INSERT INTO tblDaily (WMOCode, DateTimeMilady, ISComplete)
    VALUES (@WMOCode, @DateTimeMilady, ISNULL(@ISComplete, 0))
END
