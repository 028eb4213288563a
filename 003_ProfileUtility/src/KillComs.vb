''' <summary>
''' Closes every Modbus channel held on MainStartup in one pass: fifty Ethernet controls, then the
''' one serial control.
''' </summary>
Public Class KillComs


    ''' <summary>
    ''' There is no Try here, so an exception from any CloseConnection reaches the caller and every
    ''' channel after it in this list stays open.
    ''' </summary>
    Public Shared Sub Now()

        ' This list has to match the controls on MainStartup. A channel added there but not here
        ' is left open when everything else is closed.
        MainStartup.AxMbaxp1.CloseConnection() 'close ethernet channel 1
        MainStartup.AxMbaxp2.CloseConnection() 'close ethernet channel 2
        MainStartup.AxMbaxp3.CloseConnection() 'close ethernet channel 3
        MainStartup.AxMbaxp4.CloseConnection() 'close ethernet channel 4
        MainStartup.AxMbaxp5.CloseConnection() 'close ethernet channel 5
        MainStartup.AxMbaxp6.CloseConnection() 'close ethernet channel 6
        MainStartup.AxMbaxp7.CloseConnection() 'close ethernet channel 7
        MainStartup.AxMbaxp8.CloseConnection() 'close ethernet channel 8
        MainStartup.AxMbaxp9.CloseConnection() 'close ethernet channel 9
        MainStartup.AxMbaxp10.CloseConnection() 'close ethernet channel 10

        MainStartup.AxMbaxp11.CloseConnection() 'close ethernet channel 11
        MainStartup.AxMbaxp12.CloseConnection() 'close ethernet channel 12
        MainStartup.AxMbaxp13.CloseConnection() 'close ethernet channel 13
        MainStartup.AxMbaxp14.CloseConnection() 'close ethernet channel 14
        MainStartup.AxMbaxp15.CloseConnection() 'close ethernet channel 15
        MainStartup.AxMbaxp16.CloseConnection() 'close ethernet channel 16
        MainStartup.AxMbaxp17.CloseConnection() 'close ethernet channel 17
        MainStartup.AxMbaxp18.CloseConnection() 'close ethernet channel 18
        MainStartup.AxMbaxp19.CloseConnection() 'close ethernet channel 19
        MainStartup.AxMbaxp20.CloseConnection() 'close ethernet channel 20

        MainStartup.AxMbaxp21.CloseConnection() 'close ethernet channel 21
        MainStartup.AxMbaxp22.CloseConnection() 'close ethernet channel 22
        MainStartup.AxMbaxp23.CloseConnection() 'close ethernet channel 23
        MainStartup.AxMbaxp24.CloseConnection() 'close ethernet channel 24
        MainStartup.AxMbaxp25.CloseConnection() 'close ethernet channel 25
        MainStartup.AxMbaxp26.CloseConnection() 'close ethernet channel 26
        MainStartup.AxMbaxp27.CloseConnection() 'close ethernet channel 27
        MainStartup.AxMbaxp28.CloseConnection() 'close ethernet channel 28
        MainStartup.AxMbaxp29.CloseConnection() 'close ethernet channel 29
        MainStartup.AxMbaxp30.CloseConnection() 'close ethernet channel 30

        MainStartup.AxMbaxp31.CloseConnection() 'close ethernet channel 31
        MainStartup.AxMbaxp32.CloseConnection() 'close ethernet channel 32
        MainStartup.AxMbaxp33.CloseConnection() 'close ethernet channel 33
        MainStartup.AxMbaxp34.CloseConnection() 'close ethernet channel 34
        MainStartup.AxMbaxp35.CloseConnection() 'close ethernet channel 35
        MainStartup.AxMbaxp36.CloseConnection() 'close ethernet channel 36
        MainStartup.AxMbaxp37.CloseConnection() 'close ethernet channel 37
        MainStartup.AxMbaxp38.CloseConnection() 'close ethernet channel 38
        MainStartup.AxMbaxp39.CloseConnection() 'close ethernet channel 39
        MainStartup.AxMbaxp40.CloseConnection() 'close ethernet channel 40

        MainStartup.AxMbaxp41.CloseConnection() 'close ethernet channel 41
        MainStartup.AxMbaxp42.CloseConnection() 'close ethernet channel 42
        MainStartup.AxMbaxp43.CloseConnection() 'close ethernet channel 43
        MainStartup.AxMbaxp44.CloseConnection() 'close ethernet channel 44
        MainStartup.AxMbaxp45.CloseConnection() 'close ethernet channel 45
        MainStartup.AxMbaxp46.CloseConnection() 'close ethernet channel 46
        MainStartup.AxMbaxp47.CloseConnection() 'close ethernet channel 47
        MainStartup.AxMbaxp48.CloseConnection() 'close ethernet channel 48
        MainStartup.AxMbaxp49.CloseConnection() 'close ethernet channel 49
        MainStartup.AxMbaxp50.CloseConnection() 'close ethernet channel 50

        ' The serial control has its own name and is closed last, after all fifty Ethernet
        ' channels.
        MainStartup.AxMbaxp51Serial.CloseConnection() 'close serial channel 51

    End Sub

End Class
