' Registers the form's entry text boxes with CLS_Event_Manager.Register_Text_Input. Each call
' gives one box two integer counts, a lower and an upper bound, two flags, an empty string and a
' list of quoted tokens. That list holds the non-numeric entries the box may take, such as '/'.
' All per-field limits are kept in this single method, so changing a range or adding a box means
' editing its call here.
Imports MiveNex.MDL_Main
Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In every call the second argument equals the number of digits in the fifth: 360 gives 3, 8
    ''' gives 1 and 19999 gives 5. Keeping that pattern means changing both together.
    ''' </summary>
    Private Sub _register_inputs()
        'All Sensor
        Call CLS_Event_Manager.Register_Text_Input(Me.txtWindDirection, 3, 0, 0, 360, False, False, "", "'VRB'") 'etelaat marboot be wind 
        ' Wind speed is the only wind field with 1 as third argument and True as seventh. The
        ' direction fields use 0 and False.
        Call CLS_Event_Manager.Register_Text_Input(Me.txtWindSpeed_mps, 3, 1, 0, 200, False, True, "", "'/'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtdndndn, 3, 0, 0, 360, False, False, "", "'/'") 'etelaat marboot be wind 
        Call CLS_Event_Manager.Register_Text_Input(Me.txtdxdxdx, 3, 0, 0, 360, False, False, "", "'/'") 'etelaat marboot be wind 
        Call CLS_Event_Manager.Register_Text_Input(Me.txtHVisibility, 5, 0, 0, 99999, False, False, "", "'/'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtVVisibility, 4, 0, 0, 3000, False, False, "", "'/'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtVisibilityChange, 4, 0, 0, 5000, False, False, "", "'/'")
        ' Cloud amount fields take one digit from 0 to 8. Their token list holds two quoted items,
        ' '/' and 'TR', separated by a comma inside the one string.
        Call CLS_Event_Manager.Register_Text_Input(Me.txtLowCloudAmount1, 1, 0, 0, 8, False, False, "", "'/','TR'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtLowCloudHeight1, 4, 0, 0, 9999, False, False, "", "'/'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtLowCloudAmount2, 1, 0, 0, 8, False, False, "", "'/','TR'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtLowCloudHeight2, 4, 0, 0, 9999, False, False, "", "'/'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtLowCloudAmount3, 1, 0, 0, 8, False, False, "", "'/','TR'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtLowCloudHeight3, 4, 0, 0, 9999, False, False, "", "'/'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtMidCloudAmount, 1, 0, 0, 8, False, False, "", "'/','TR'")
        ' Mid and high cloud heights allow five digits up to 19999. The three low layers stop at
        ' four digits and 9999.
        Call CLS_Event_Manager.Register_Text_Input(Me.txtMidCloudHeight, 5, 0, 0, 19999, False, False, "", "'/'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtHighCloudAmount, 1, 0, 0, 8, False, False, "", "'/','TR'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtHighCloudHeight, 5, 0, 0, 19999, False, False, "", "'/'")
        ' Air temperature, dew point and sea temperature are the only fields with a negative lower
        ' bound and with True as sixth argument.
        Call CLS_Event_Manager.Register_Text_Input(Me.txtAirTemp, 2, 1, -40, 60, True, True, "", "'/'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtDewPoint, 2, 1, -40, 60, True, True, "", "'/'")
        ' QFE and QNH share the range 600 to 1800 with 1 as third argument. The inch QNH instead
        ' uses 8 to 42 with 2.
        Call CLS_Event_Manager.Register_Text_Input(Me.txtQFE, 4, 1, 600, 1800, False, False, "", "'/'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtQNH, 4, 1, 600, 1800, False, False, "", "'/'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtQNH_inch, 2, 2, 8, 42, False, False, "", "'/'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRH, 3, 1, 0, 100, False, False, "", "'/'")
        ' RVR band fields, like txtBandNumber and txtWSband1, pass an empty token list.
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR1band, 2, 0, 0, 99, False, False, "", "")
        ' RVR visibility fields list '////', four slashes beside their four-digit limit of 9999.
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR1meanVis, 4, 0, 0, 9999, False, False, "", "'////'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR1minVis, 4, 0, 0, 9999, False, False, "", "'////'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR1maxVis, 4, 0, 0, 9999, False, False, "", "'////'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR2band, 2, 0, 0, 99, False, False, "", "")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR2meanVis, 4, 0, 0, 9999, False, False, "", "'////'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR2minVis, 4, 0, 0, 9999, False, False, "", "'////'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR2maxVis, 4, 0, 0, 9999, False, False, "", "'////'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR3band, 2, 0, 0, 99, False, False, "", "")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR3meanVis, 4, 0, 0, 9999, False, False, "", "'////'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR3minVis, 4, 0, 0, 9999, False, False, "", "'////'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR3maxVis, 4, 0, 0, 9999, False, False, "", "'////'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR4band, 2, 0, 0, 99, False, False, "", "")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR4meanVis, 4, 0, 0, 9999, False, False, "", "'////'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR4minVis, 4, 0, 0, 9999, False, False, "", "'////'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtRVR4maxVis, 4, 0, 0, 9999, False, False, "", "'////'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtBandNumber, 2, 0, 0, 99, False, False, "", "")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtWSband1, 2, 0, 0, 99, False, False, "", "")
        ' Sea temperature lists '//' rather than '/' and reaches down to -60, lower than the -40
        ' of air temperature.
        Call CLS_Event_Manager.Register_Text_Input(Me.txtSeaTemp, 2, 1, -60, 60, True, True, "", "'//'")
        ' Pollution and coefficient bands list '//', unlike the other two-digit band fields.
        Call CLS_Event_Manager.Register_Text_Input(Me.txtBandPolution, 2, 0, 0, 99, False, False, "", "'//'")
        Call CLS_Event_Manager.Register_Text_Input(Me.txtBandCoefficient, 2, 0, 0, 99, False, False, "", "'//'")

    End Sub
End Class
