CREATE PROCEDURE usp_tblMiscellaneous_Update
    @MiscellaneousID nvarchar(50),
    @wmocode bigint,
    @MiscellaneousContent nvarchar(max),
    @MiscellaneousDateTime datetime,
    @IsSendingToSwitch bit,
    @HasSentToSwitch bit,
    @Username nvarchar(50),
    @StandardTypename nvarchar(50)
AS
BEGIN
    -- @MiscellaneousID is the report's key as the simple editor builds it: WMO code, two-digit
    -- type number and dt.
    UPDATE tblMiscellaneous
    SET MiscellaneousContent = @MiscellaneousContent, MiscellaneousDateTime = @MiscellaneousDateTime,
        SendingToSwitch = @IsSendingToSwitch, SentToSwitch = @HasSentToSwitch, Username = @Username
    WHERE WMOCode = @wmocode AND ReportTypeName = @StandardTypename
      AND CONCAT(WMOCode, CASE @StandardTypename WHEN 'SYNOP' THEN '01' WHEN 'METAR' THEN '02' WHEN 'METARHALFHOUR' THEN '03' WHEN 'SPECI' THEN '04' WHEN 'BOUY' THEN '05' WHEN 'CLIMAT' THEN '06' WHEN 'MINMAX' THEN '07' ELSE '00' END, dt) = @MiscellaneousID
END
