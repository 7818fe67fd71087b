Public Class FrameAndFormulaTests

    ''' <summary>
    ''' The request frame the service writes (Encoder) and the frame it decodes back (TROPOS_Decoder
    ''' through SNAP.Calculate_Check_sum) carry the same check sum: the low byte of the sum after
    ''' SYNC, 54 A0 21 00 00 FF FF 18 giving D7.
    ''' </summary>
    <Fact>
    Public Sub Frame_Checksum()
        Dim bus As New clsLoggerInterface
        Dim frame() As Byte = bus.Encoder()
        Assert.Equal(New Byte() {&H54, &HA0, &H21, 0, 0, &HFF, &HFF, &H18, &HD7}, frame)
        Dim request() As Byte = bus.Encoder(New Byte() {15, 200, 100}, 0)
        Dim decoded As List(Of SNAP) = bus.TROPOS_Decoder(request)
        Assert.Equal(request(request.Length - 1), decoded(0).Check_Sum)
        Assert.Equal(New Byte() {15, 200, 100}, decoded(0).DB1.ToArray)
    End Sub

    ''' <summary>
    ''' A poll result goes through the service's own handlers: a virtual channel gets its formula
    ''' evaluated over the stored values, and one whose sensor has no value gets 99999.
    ''' </summary>
    <Fact>
    Public Sub Virtual_Channel_Formula()
        Using st As New Station("0", "Temperature001|TA|Temperature", "Humidity002|RH|Humidity", "TD|TD|Virtual|P_TA - (100 - P_RH) / 5", "X|X|Virtual|P_NONE * 2")
            Dim svc As New AWSMainService
            svc.BUS_Interface = New clsLoggerInterface
            mduShared.DatabaseLayer = New clsDataBase(st.Db.ConnectionString)
            mduShared.WMOCode = Station.WMO
            DatabaseLayer.GetSensors_Of_Station(svc.tblSensors_Main_Ref, Station.WMO, False)
            Dim logger As New clsLoggerInterface.LOGGER
            logger.Logger_ChannelNo = 2
            For Each reading In {New KeyValuePair(Of String, Single)("Temperature001", 25), New KeyValuePair(Of String, Single)("Humidity002", 80)}
                Dim s As New clsLoggerInterface.SEN
                s.Sensor_Name = reading.Key
                s.Sensor_Value = reading.Value
                logger.Sensors.Add(s)
            Next
            svc.BUS_Interface.dataloggers.Add(logger)
            svc.Primary_Initilization_Terminated()
            svc.BUS_Interface.AutoSampeling(False)
            svc.Polling_Terminated(svc.BUS_Interface.dataloggers)
            svc.BUS_Interface.AutoSampeling(False)
            Assert.Equal(21.0, st.SensorValue("TD"))
            Assert.Equal(99999.0, st.SensorValue("X"))
            Assert.Equal(4, st.Count("SELECT COUNT(*) FROM tblFRC"))
        End Using
    End Sub
End Class
