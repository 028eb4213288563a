' Copies the checked state of two permission tree views into menu and setup flags, loads
' XML-serialized settings objects from a shared ProgramData settings folder, and starts or stops a
' self-hosted Nancy web server. The tree copy writes the network tree into the shared
' MainStartup.Menus object and the detail tree into the SetupInfo passed by the caller. Each
' settings reader returns either the freshly deserialized object or, when the file is absent, the
' object it was given. The web host is driven as a toggle: the WebServer checkbox and the shared
' WebEnabled flag together decide whether a call starts the server, stops it, or does nothing. The
' running host lives in MainStartup.hostNancy.
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Xml.Serialization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports System.Net
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports MQTTnet
Imports MQTTnet.Client
Imports MQTTnet.Protocol
Imports System.Linq.Expressions
Imports System.Net.Http

Public Class GetMenu
    ''' <summary>
    ''' Each node is looked up by key, and the TreeNodeCollection string indexer returns Nothing for
    ''' a missing key, so renaming or removing any node in either tree makes the following .Checked
    ''' throw a NullReferenceException.
    ''' </summary>
    Public Shared Sub SaveSecure(Setup As Security1, SetupInfoTemp As SetupInfo)
        ' Network tree flags go into the shared MainStartup.Menus, so they take effect
        ' program-wide rather than only in the caller's object.
        MainStartup.Menus.SettingsNode = Setup.NetworkTreeVw.Nodes("Settings").Checked
        MainStartup.Menus.NewF4TNode = Setup.NetworkTreeVw.Nodes("Settings").Nodes("NewF4T").Checked
        MainStartup.Menus.NewF4Node = Setup.NetworkTreeVw.Nodes("Settings").Nodes("NewF4").Checked
        MainStartup.Menus.NewPMNode = Setup.NetworkTreeVw.Nodes("Settings").Nodes("NewPM").Checked
        MainStartup.Menus.EditF4Node = Setup.NetworkTreeVw.Nodes("Settings").Nodes("EditSelectedF4").Checked
        ' Comms3 and Sensor3 sit two levels deep, under Settings then EditSelectedF4, so both
        ' parent keys must exist as well.
        MainStartup.Menus.Comms3Node = Setup.NetworkTreeVw.Nodes("Settings").Nodes("EditSelectedF4").Nodes("Comms3").Checked
        MainStartup.Menus.Sensor3Node = Setup.NetworkTreeVw.Nodes("Settings").Nodes("EditSelectedF4").Nodes("Sensor3").Checked
        MainStartup.Menus.EditD4TNode = Setup.NetworkTreeVw.Nodes("Settings").Nodes("EditD4T").Checked
        MainStartup.Menus.AddD4TNode = Setup.NetworkTreeVw.Nodes("Settings").Nodes("AddD4T").Checked
        MainStartup.Menus.EmailNode = Setup.NetworkTreeVw.Nodes("Settings").Nodes("Email").Checked
        MainStartup.Menus.CellNode = Setup.NetworkTreeVw.Nodes("Settings").Nodes("Cellular").Checked
        MainStartup.Menus.RemoveF4Node = Setup.NetworkTreeVw.Nodes("Settings").Nodes("RemoveF4").Checked
        MainStartup.Menus.HistNode = Setup.NetworkTreeVw.Nodes("Historical").Checked
        MainStartup.Menus.SecurityNode = Setup.NetworkTreeVw.Nodes("Security").Checked
        MainStartup.Menus.ScanNode = Setup.NetworkTreeVw.Nodes("Scanner").Checked
        MainStartup.Menus.WebNode = Setup.NetworkTreeVw.Nodes("WebServer").Checked
        MainStartup.Menus.FileNode = Setup.NetworkTreeVw.Nodes("File").Checked
        MainStartup.Menus.QualityNode = Setup.NetworkTreeVw.Nodes("Quality").Checked
        MainStartup.Menus.RemotePCNode = Setup.NetworkTreeVw.Nodes("RemotePC").Checked

        ' Detail tree flags are written to the SetupInfoTemp argument, not to a shared object.
        SetupInfoTemp.AlarmsNode = Setup.DetailTreeVw.Nodes("Alarms").Checked
        SetupInfoTemp.Alarms14Node = Setup.DetailTreeVw.Nodes("Alarms").Nodes("Alarms14").Checked
        SetupInfoTemp.Alarms58Node = Setup.DetailTreeVw.Nodes("Alarms").Nodes("Alarms58").Checked
        SetupInfoTemp.SoftwareAlarmsNode = Setup.DetailTreeVw.Nodes("Alarms").Nodes("SoftwareAlarms").Checked
        SetupInfoTemp.Limit1Node = Setup.DetailTreeVw.Nodes("Alarms").Nodes("Limit1").Checked
        SetupInfoTemp.OpenLoopNode = Setup.DetailTreeVw.Nodes("Alarms").Nodes("OpenLoop").Checked
        SetupInfoTemp.ControlNode = Setup.DetailTreeVw.Nodes("Control").Checked
        SetupInfoTemp.ProfileNode = Setup.DetailTreeVw.Nodes("Profile").Checked
        SetupInfoTemp.ViewProfileNode = Setup.DetailTreeVw.Nodes("Profile").Nodes("ViewProfile").Checked
        SetupInfoTemp.EditProfileNode = Setup.DetailTreeVw.Nodes("Profile").Nodes("EditProfile").Checked
        SetupInfoTemp.GraphNode = Setup.DetailTreeVw.Nodes("Graph").Checked
        SetupInfoTemp.TuneNode = Setup.DetailTreeVw.Nodes("Tuning").Checked
        SetupInfoTemp.PidSetsNode = Setup.DetailTreeVw.Nodes("PidSets").Checked
        SetupInfoTemp.RemoteControlNode = Setup.DetailTreeVw.Nodes("RemoteControl").Checked
        SetupInfoTemp.DataLogNode = Setup.DetailTreeVw.Nodes("DataLog").Checked
        SetupInfoTemp.DatabaseNode = Setup.DetailTreeVw.Nodes("Database").Checked
        ' DataSetup and ViewData are children of DataLog, while Database is a top-level node of
        ' its own.
        SetupInfoTemp.DataSetupNode = Setup.DetailTreeVw.Nodes("DataLog").Nodes("DataSetup").Checked
        SetupInfoTemp.ViewDataNode = Setup.DetailTreeVw.Nodes("DataLog").Nodes("ViewData").Checked
        SetupInfoTemp.ProfileInfoNode = Setup.DetailTreeVw.Nodes("Batch").Checked
        SetupInfoTemp.ReportNode = Setup.DetailTreeVw.Nodes("Report").Checked
        SetupInfoTemp.ViewReportNode = Setup.DetailTreeVw.Nodes("Report").Nodes("ViewReport").Checked
        SetupInfoTemp.TolNode = Setup.DetailTreeVw.Nodes("Report").Nodes("Tolerance").Checked
        SetupInfoTemp.ConfigReportNode = Setup.DetailTreeVw.Nodes("Report").Nodes("ConfigReport").Checked
        SetupInfoTemp.SaveGraphNode = Setup.DetailTreeVw.Nodes("SaveGraph").Checked
        SetupInfoTemp.AnalogNode = Setup.DetailTreeVw.Nodes("Analog").Checked
        SetupInfoTemp.BatchNode = Setup.DetailTreeVw.Nodes("Batch").Checked
        SetupInfoTemp.BatchInputNode = Setup.DetailTreeVw.Nodes("BatchInput").Checked
        SetupInfoTemp.BatchMapNode = Setup.DetailTreeVw.Nodes("BatchMap").Checked
        SetupInfoTemp.BatchSetupNode = Setup.DetailTreeVw.Nodes("BatchSetup").Checked
   END SUB
END CLASS

Public Class GetMenuMgr
        ''' <summary>
        ''' Builds CommonApplicationData\ProcessView\Settings\Filename; on a typical Windows install
        ''' "Menu.xml" resolves to C:\ProgramData\ProcessView\Settings\Menu.xml. If the file is
        ''' missing, the argument comes back unchanged. Without an As clause the function returns
        ''' Object, so callers must cast.
        ''' </summary>
        Public Shared Function Readfile(MenuMgrTemp As MenuMgr, Filename as string)
        Dim FilePath As String = System.IO.Path.Combine(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings"), Filename)
        If System.IO.File.Exists(FilePath) Then
            ' The serializer type comes from the argument's runtime type, so passing Nothing
            ' throws here before any file is read. Exceptions raised while deserializing are not
            ' caught and reach the caller.
            Dim serializer As New XmlSerializer(MenuMgrTemp.GetType)
            Dim Stream As New FileStream(FilePath, FileMode.Open, FileAccess.Read)
            Try
                MenuMgrTemp = CType(serializer.Deserialize(Stream), MenuMgr)
            Finally
                ' The Finally closes the stream even when deserialization throws, so the file is
                ' not left locked.
                Stream.Close()
            End Try
        End If
        Return MenuMgrTemp
    End Function
End Class

Public Class GetPasswordMgr
    ''' <summary>
    ''' Same lookup as GetMenuMgr.Readfile, but the serializer uses GetType(MenuMgr), so a Nothing
    ''' argument works and comes back as Nothing when the file is absent.
    ''' </summary>
    Public Shared Function Readfile(MenuMgrTemp As MenuMgr, Filename as string)
        Dim FilePath As String = System.IO.Path.Combine(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings"), Filename)
        If System.IO.File.Exists(FilePath) Then
            Dim serializer As New XmlSerializer(GetType(MenuMgr))
            Dim Stream As New FileStream(FilePath, FileMode.Open, FileAccess.Read)
            Try
                MenuMgrTemp = CType(serializer.Deserialize(Stream), MenuMgr)
            Finally
                Stream.Close()
            End Try
        End If
        Return MenuMgrTemp
    End Function
End Class

Public Class GetReport
    ''' <summary>
    ''' Unlike the other readers, any failure, including a Nothing argument reaching GetType, is
    ''' shown in a message box and swallowed. The caller then gets its original ReportMgr back, so a
    ''' corrupt file cannot be told apart from a missing one.
    ''' </summary>
    Public Shared Function Readfile(ReportSettingsTemp As ReportMgr, Filename as string)
        Dim filePath As String = System.IO.Path.Combine(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings"), Filename)
        If System.IO.File.Exists(filePath) Then
            Try
                Dim Serializer As New XmlSerializer(ReportSettingsTemp.GetType)
                Dim Stream As New FileStream(filePath, FileMode.Open, FileAccess.Read)
                Try
                    ReportSettingsTemp = CType(Serializer.Deserialize(Stream), ReportMgr)
                Finally
                    Stream.Close()
                End Try
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try
        End If
        Return ReportSettingsTemp
    End Function
End Class

Public Class HostingAPI
    ''' <summary>
    ''' Shared across all instances. It is set to True only after the Nancy host has started, and it
    ''' is compared with the checkbox to choose between starting and stopping.
    ''' </summary>
    Public Shared WebEnabled As Boolean = False

    Public hostUrl As String

    ''' <summary>
    ''' A call starts the server only when the checkbox is checked and WebEnabled is False. It stops
    ''' the server only when the checkbox is cleared and WebEnabled is True. Any other combination
    ''' is just logged. Start failures are rethrown as InvalidOperationException, so the caller must
    ''' catch them.
    ''' </summary>
    Public Sub Start()
        Console.WriteLine("=== HostingAPI.Start() Called ===")
        Console.WriteLine($"WebEnabled current state: {WebEnabled}")
        Console.WriteLine($"WebEnableChkBx.Checked: {WebServer.WebEnableChkBx.Checked}")

        Try
            ' Only start if not already running and checkbox is checked
            If WebServer.WebEnableChkBx.Checked And Not WebEnabled Then
                Console.WriteLine("Starting web server...")

                ' Get local IP address
                Dim localIPAddress As String = GetIPv4Address()
                Console.WriteLine($"Local IP Address: {localIPAddress}")

                ' Get port from settings
                Dim portStr As String = My.Settings.Port
                If String.IsNullOrEmpty(portStr) Then
                    portStr = "8080"
                    Console.WriteLine($"Port setting was empty, using default: {portStr}")
                Else
                    Console.WriteLine($"Using configured port: {portStr}")
                End If

                ' Validate port before any operation
                Dim port As Integer
                ' A value such as "80a" fails to parse and is rejected here.
                If Not Integer.TryParse(portStr, port) Then
                    Throw New ArgumentException($"Invalid port number: {portStr}")
                End If

                ' Check if port is in valid range
                If port < 1024 Or port > 65535 Then
                    Throw New ArgumentException($"Port {port} is outside valid range (1024-65535)")
                End If

                ' Check if port is available BEFORE trying to use it
                Console.WriteLine($"Checking if port {port} is available...")
                ' The probe binds a TcpListener on every interface. A port held by another process
                ' therefore stops startup before Nancy tries to bind.
                If IsPortInUse(port) Then
                    Throw New InvalidOperationException($"Port {port} is already in use by another process")
                End If
                Console.WriteLine("Port is available, proceeding with server startup...")

                ' Configure Nancy host with proper networking settings
                Dim config = New Nancy.Hosting.Self.HostConfiguration() With {
                    .RewriteLocalhost = True,
                    .UrlReservations = New Nancy.Hosting.Self.UrlReservations() With {
                        .CreateAutomatically = True
                    }
                }
                ' With RewriteLocalhost, Nancy turns "localhost" into a wildcard listener prefix,
                ' so the server answers on any host name. CreateAutomatically lets Nancy try to
                ' create the URL reservation itself when the listener is refused access.
                Console.WriteLine("Host configuration created")

                ' Security & Performance configurations
                Nancy.StaticConfiguration.DisableErrorTraces = False ' Show detailed errors for debugging

                ' Only set hostUrl if it doesn't already have a custom value
                If hostUrl Is Nothing Then
                    hostUrl = $"http://localhost:{portStr}"
                End If
                Console.WriteLine($"Host URL: {hostUrl}")
                
                ' Create and start the Nancy host
                Console.WriteLine("Creating Nancy host...")
                ' The host is stored in the shared field before Start is called. If Start throws,
                ' the field keeps an unstarted host and WebEnabled stays False, so the next
                ' attempt replaces it.
                MainStartup.hostNancy = New Nancy.Hosting.Self.NancyHost(config, New Uri(hostUrl))
                
                Console.WriteLine("Starting Nancy host...")
                MainStartup.hostNancy.Start()
                
                WebEnabled = True
                Console.WriteLine("Web server started successfully!")
                Console.WriteLine($"Server is running on: {hostUrl}")

            ElseIf WebEnabled And Not WebServer.WebEnableChkBx.Checked Then
                Console.WriteLine("Stopping web server...")
                
                ' Stop web server
                Try
                    ' Stop and Dispose errors are only logged. WebEnabled is cleared below either
                    ' way, so the next checked call will try a fresh start.
                    If MainStartup.hostNancy IsNot Nothing Then
                        MainStartup.hostNancy.Stop()
                        MainStartup.hostNancy.Dispose()
                        MainStartup.hostNancy = Nothing
                        Console.WriteLine("Web server stopped successfully")
                    End If
                Catch ex As Exception
                    Console.WriteLine($"Error stopping web server: {ex.Message}")
                End Try
                
                WebEnabled = False
                Console.WriteLine("WebEnabled set to False")
            Else
                Console.WriteLine($"No action taken. WebEnabled: {WebEnabled}, CheckBox: {WebServer.WebEnableChkBx.Checked}")
            End If
        Catch ex As System.Net.HttpListenerException
            ' This is raised by the HttpListener inside hostNancy.Start. The two error codes
            ' handled below get an extra hint appended to the message.
            Console.WriteLine($"HttpListenerException: {ex.Message} (Error Code: {ex.ErrorCode})")
            Dim errorMsg As String = $"Failed to start web server on port {My.Settings.Port}: {ex.Message}"
            
            ' Add specific guidance based on error code
            If ex.ErrorCode = 32 Then ' ERROR_SHARING_VIOLATION
                errorMsg += vbCrLf & "This port is already in use. Try a different port number."
            ElseIf ex.ErrorCode = 5 Then ' ERROR_ACCESS_DENIED
                errorMsg += vbCrLf & "Access denied. Try running as Administrator."
            End If
            
            Throw New InvalidOperationException(errorMsg, ex)
            
        Catch ex As UriFormatException
            Console.WriteLine($"URI Format Exception: {ex.Message}")
            ' This arises from New Uri when a hostUrl assigned by the caller is malformed.
            Throw New InvalidOperationException($"Invalid URL format: {hostUrl}", ex)
            
        Catch ex As Exception
            ' This also catches the ArgumentException and InvalidOperationException thrown above.
            ' For example, port "70000" reaches the caller as "Failed to start web server: Port
            ' 70000 is outside valid range (1024-65535)".
            Console.WriteLine($"Unexpected error in Start(): {ex.GetType().Name} - {ex.Message}")
            Console.WriteLine($"Stack trace: {ex.StackTrace}")
            Throw New InvalidOperationException($"Failed to start web server: {ex.Message}", ex)
        End Try
        
        ' Reached only when no exception escaped the Try.
        Console.WriteLine("=== HostingAPI.Start() Completed ===")
    End Sub
    
    ' Helper function to check if a port is already in use
    Private Function IsPortInUse(port As Integer) As Boolean
        ' Returns False only if a listener on IPAddress.Any can be started. The Finally stops the
        ' listener even when Start succeeded and a later step threw.
        Dim listener As System.Net.Sockets.TcpListener = Nothing
        Try
            listener = New System.Net.Sockets.TcpListener(System.Net.IPAddress.Any, port)
            listener.Start()
            listener.Stop()
            Return False ' Port is available
        Catch ex As System.Net.Sockets.SocketException
            Console.WriteLine($"Port {port} is in use: {ex.Message}")
            Return True ' Port is in use
        Catch ex As Exception
            Console.WriteLine($"Error checking port {port}: {ex.Message}")
            ' Any unexpected error counts as "in use", so Start refuses the port rather than risk
            ' a failed bind.
            Return True ' Assume port is in use if there's an error
        Finally
            ' Always ensure TcpListener is stopped
            If listener IsNot Nothing Then
                listener.Stop()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Unlike the stop branch in Start, this neither disposes nor clears MainStartup.hostNancy. It
    ''' throws a NullReferenceException if no host was ever created.
    ''' </summary>
    Sub Stopnow()
        MainStartup.hostNancy.Stop()
        WebEnabled = False
    End Sub

    Private Function GetIPv4Address() As String
        GetIPv4Address = String.Empty
        Dim strHostName As String = System.Net.Dns.GetHostName()
        Dim iphe As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(strHostName)

        For Each ipheal As System.Net.IPAddress In iphe.AddressList
            If ipheal.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                GetIPv4Address = ipheal.ToString()
            End If
        Next
    End Function
 

End Class

Public Class Init
End Class
