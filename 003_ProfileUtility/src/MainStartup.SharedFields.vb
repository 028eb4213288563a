Imports System.IO
Imports System.IO.Ports
Imports System.Math
Imports System.Timers
Imports System.Data
Imports System.Data.OleDb
Imports MBAXPLib
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading
Imports System.Net.Http
Imports System.Security.Cryptography
Imports Nancy.Json
Imports System.Management
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Web
Imports System.IO.Compression
Imports Profile.Utility.IEC62304CompliantComScanManager
Imports System.Runtime.ExceptionServices
Imports System.Security
Imports Microsoft.Win32.SafeHandles
Imports MQTTnet
Imports MQTTnet.Formatter
Imports MQTTnet.Protocol
Imports MQTTnet.Client
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Security.AccessControl

Partial Public Class MainStartup
    Inherits System.Windows.Forms.Form

    ' Shared constructor to handle any early initialization issues
    Shared Sub New()
        ' Every shared field initializer in this class has already run by the time this body
        ' starts, because Visual Basic places them ahead of the explicit code in the shared
        ' constructor. This Try therefore guards only the three steps below, not the creation of
        ' the numbered objects declared further down.
        Try
            ' Paired with the completion entry after the three steps. A start entry with no
            ' matching completion entry shows that one of the steps threw.
            LogEvent("Shared constructor started")

            ' 1. Initialize serial port settings
            InitializeSetupInfoPorts()

            ' 2. Initialize file paths
            InitializePublicDocumentsPath()

            ' 3. Check debug directory exists
            InitializeDebugDirectory()

            ' This call is inside the Try as well, so if LogEvent throws here, after all three
            ' steps have finished, the catch below records it as a shared-constructor failure just
            ' the same.
            LogEvent("Shared constructor completed successfully")

        Catch ex As Exception
            ' Type name, message and stack trace go into one string, so the recorded entry on its
            ' own is enough to find the failing step.
            Dim errorMsg = $"Critical error in Shared Constructor: {ex.GetType().Name} - {ex.Message}{Environment.NewLine}Stack: {ex.StackTrace}"
            ' The list is not Nothing at this point, because its own initializer has already run
            ' before this body starts, even though it is declared last. The shared constructor
            ' runs at most once per process, so this block adds at most one entry.
            _initializationErrors.Add(errorMsg)
            ' The console write has its own Try so that a failure to write cannot escape this
            ' catch block and undo the swallow above.
            Try
                ' Writes the same text to standard output. It shows up only where the process has
                ' a console attached or its output redirected.
                Console.WriteLine(errorMsg)
            Catch
                ' Ignore if console output fails
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Every field below is Shared, so it belongs to the type and not to a form instance. It lives
    ''' for the whole process, is seen by all code that names MainStartup, and opening a new
    ''' MainStartup form does not reset it.
    ''' </summary>
    Public Shared CommsDataTable As New DataTable
    ''' <summary>
    ''' Like every field in this class, this is a bare Public Shared field with no property or lock
    ''' in front of it. Any form can read or write it at any time, and the last write wins.
    ''' </summary>
    Public Shared CommsPopUpFlag As Boolean = False
    ''' <summary>
    ''' Starts as an empty string, not Nothing, so comparisons and string members work before
    ''' anything is assigned.
    ''' </summary>
    Public Shared ComStatus As String = ""
    ''' <summary>
    ''' ActiveControl1 and ActiveOld both start at 0. A comparison between the two shows no change
    ''' until one of them is written.
    ''' </summary>
    Public Shared ActiveControl1 As Integer = 0
    ''' <summary>
    ''' A separate Integer from ActiveControl1. Setting one never updates the other, so any code
    ''' that keeps them as a before-and-after pair has to copy the value across itself.
    ''' </summary>
    Public Shared ActiveOld As Integer = 0
    ''' <summary>
    ''' Created empty here, with no columns. Columns have to be added before any rows can be stored.
    ''' </summary>
    Public Shared SavedValues As New DataTable
    ''' <summary>
    ''' Both FirstTime flags start False, not True. Code that acts only when one of them is True
    ''' does nothing until something sets it.
    ''' </summary>
    Public Shared FirstTime As Boolean = False
    ''' <summary>
    ''' Independent of FirstTime. The two flags can hold different values at the same time.
    ''' </summary>
    Public Shared FirstTime2 As Boolean = False
    ''' <summary>
    ''' The eight Integer fields from StartNumber to ControlNumber all start at 0 and are unrelated
    ''' to each other in this class, so writing one leaves the rest unchanged.
    ''' </summary>
    Public Shared StartNumber As Integer = 0
    Public Shared StopNumber As Integer = 0
    Public Shared PauseNumber As Integer = 0
    Public Shared ResumeNumber As Integer = 0
    Public Shared ActiveNumber As Integer = 0
    ''' <summary>
    ''' ControlModeNumber and ControlMode are two distinct fields. A value written to one is not
    ''' mirrored into the other.
    ''' </summary>
    Public Shared ControlModeNumber As Integer = 0
    Public Shared ControlMode As Integer = 0
    Public Shared ControlNumber As Integer = 0
    ''' <summary>
    ''' Starts empty rather than Nothing, so Length, Trim and equality checks can be used on it at
    ''' once.
    ''' </summary>
    Public Shared RemoteActiveProfile As String = ""
    ''' <summary>
    ''' Integer counter starting at 0. Under Visual Basic's default overflow checks, incrementing
    ''' past 2,147,483,647 throws OverflowException instead of wrapping to a negative number.
    ''' </summary>
    Public Shared ctr As Integer = 0
    ''' <summary>
    ''' Once set True, a Shared flag stays True for the rest of the process unless code resets it,
    ''' even across closing and reopening forms.
    ''' </summary>
    Public Shared DoOnceFlag As Boolean = False
    ''' <summary>
    ''' Starts False, so any branch that depends on it being True stays off until some code sets it.
    ''' </summary>
    Public Shared Win10Flag As Boolean = False

    ' Print Variables
    Public Shared PrintFlag As Boolean = False
    ''' <summary>
    ''' The print, PDF and graph flags from PrintFlag to ViewGraphFlag2 are separate Booleans, all
    ''' False at start. Nothing here ties them together, so several of them can be True at once.
    ''' </summary>
    Public Shared PDFFlag As Boolean = False
    ''' <summary>
    ''' Nothing assigned to an Integer gives its default value, so this starts at 0, the same as
    ''' writing 0.
    ''' </summary>
    Public Shared PDFTabNumber As Integer = Nothing
    ''' <summary>
    ''' SavePDFFlag and TempPDFFlag are independent. Setting one does not clear the other.
    ''' </summary>
    Public Shared SavePDFFlag As Boolean = False
    Public Shared TempPDFFlag As Boolean = False
    ''' <summary>
    ''' ViewGraphFlag2 is a separate field, not a second state of ViewGraphFlag. The two can
    ''' disagree.
    ''' </summary>
    Public Shared ViewGraphFlag As Boolean = False
    Public Shared ViewGraphFlag2 As Boolean = False
    ''' <summary>
    ''' Starts as an empty string. System.IO methods given an empty path reject it with
    ''' ArgumentException, so a name has to be assigned before the value is used as a file path.
    ''' </summary>
    Public Shared DataFileNameTemp As String = ""

    ' Audit Trail Variables
    Public Shared AuditFolderPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Audit Trails")
    Public Shared AuditPassword As String = "<audit-password>"

    ' User Restrictions Variables
    Public Shared LoginFailedAttempts As Integer = 0

    ' Profile Var Classes
    Public Shared ProfileTime1 As New ProfileTimes
    ''' <summary>
    ''' ProfileTime1 to ProfileTime50 are fifty distinct ProfileTimes objects, built one after
    ''' another in declaration order during type initialization. Each field holds its own instance,
    ''' so a change to one profile's object never shows in another. Reassigning a field swaps the
    ''' object for every reader at once.
    ''' </summary>
    Public Shared ProfileTime2 As New ProfileTimes
    Public Shared ProfileTime3 As New ProfileTimes
    Public Shared ProfileTime4 As New ProfileTimes
    Public Shared ProfileTime5 As New ProfileTimes
    Public Shared ProfileTime6 As New ProfileTimes
    Public Shared ProfileTime7 As New ProfileTimes
    Public Shared ProfileTime8 As New ProfileTimes
    Public Shared ProfileTime9 As New ProfileTimes
    Public Shared ProfileTime10 As New ProfileTimes
    Public Shared ProfileTime11 As New ProfileTimes
    Public Shared ProfileTime12 As New ProfileTimes
    Public Shared ProfileTime13 As New ProfileTimes
    Public Shared ProfileTime14 As New ProfileTimes
    Public Shared ProfileTime15 As New ProfileTimes
    Public Shared ProfileTime16 As New ProfileTimes
    Public Shared ProfileTime17 As New ProfileTimes
    Public Shared ProfileTime18 As New ProfileTimes
    Public Shared ProfileTime19 As New ProfileTimes
    Public Shared ProfileTime20 As New ProfileTimes
    Public Shared ProfileTime21 As New ProfileTimes
    Public Shared ProfileTime22 As New ProfileTimes
    Public Shared ProfileTime23 As New ProfileTimes
    Public Shared ProfileTime24 As New ProfileTimes
    Public Shared ProfileTime25 As New ProfileTimes
    Public Shared ProfileTime26 As New ProfileTimes
    Public Shared ProfileTime27 As New ProfileTimes
    Public Shared ProfileTime28 As New ProfileTimes
    Public Shared ProfileTime29 As New ProfileTimes
    Public Shared ProfileTime30 As New ProfileTimes
    Public Shared ProfileTime31 As New ProfileTimes
    Public Shared ProfileTime32 As New ProfileTimes
    Public Shared ProfileTime33 As New ProfileTimes
    Public Shared ProfileTime34 As New ProfileTimes
    Public Shared ProfileTime35 As New ProfileTimes
    Public Shared ProfileTime36 As New ProfileTimes
    Public Shared ProfileTime37 As New ProfileTimes
    Public Shared ProfileTime38 As New ProfileTimes
    Public Shared ProfileTime39 As New ProfileTimes
    Public Shared ProfileTime40 As New ProfileTimes
    Public Shared ProfileTime41 As New ProfileTimes
    Public Shared ProfileTime42 As New ProfileTimes
    Public Shared ProfileTime43 As New ProfileTimes
    Public Shared ProfileTime44 As New ProfileTimes
    Public Shared ProfileTime45 As New ProfileTimes
    Public Shared ProfileTime46 As New ProfileTimes
    Public Shared ProfileTime47 As New ProfileTimes
    Public Shared ProfileTime48 As New ProfileTimes
    Public Shared ProfileTime49 As New ProfileTimes
    Public Shared ProfileTime50 As New ProfileTimes

    ' Pause Toggle for SerialCommsTick
    Public Shared PauseSerialComPort As Boolean = False

    ' Setup Var Classes
    Public Shared Alarm1 As New Alarm
    ''' <summary>
    ''' One setup object per number 1 to 50, created eagerly. SetupInfoOffLine and SetupInfoScan
    ''' further down are separate instances outside this numbering.
    ''' </summary>
    Public Shared SetupInfo1 As New SetupInfo
    ''' <summary>
    ''' The number is part of the field name and there is no array behind it. Code that picks a
    ''' SetupInfo by a number known only at run time needs an explicit mapping from the number to
    ''' the field, such as a Select Case over 1 to 50.
    ''' </summary>
    Public Shared SetupInfo2 As New SetupInfo
    Public Shared SetupInfo3 As New SetupInfo
    Public Shared SetupInfo4 As New SetupInfo
    Public Shared SetupInfo5 As New SetupInfo
    Public Shared SetupInfo6 As New SetupInfo
    Public Shared SetupInfo7 As New SetupInfo
    Public Shared SetupInfo8 As New SetupInfo
    Public Shared SetupInfo9 As New SetupInfo
    Public Shared SetupInfo10 As New SetupInfo
    Public Shared SetupInfo11 As New SetupInfo
    Public Shared SetupInfo12 As New SetupInfo
    Public Shared SetupInfo13 As New SetupInfo
    Public Shared SetupInfo14 As New SetupInfo
    Public Shared SetupInfo15 As New SetupInfo
    Public Shared SetupInfo16 As New SetupInfo
    Public Shared SetupInfo17 As New SetupInfo
    Public Shared SetupInfo18 As New SetupInfo
    Public Shared SetupInfo19 As New SetupInfo
    Public Shared SetupInfo20 As New SetupInfo
    Public Shared SetupInfo21 As New SetupInfo
    Public Shared SetupInfo22 As New SetupInfo
    Public Shared SetupInfo23 As New SetupInfo
    Public Shared SetupInfo24 As New SetupInfo
    Public Shared SetupInfo25 As New SetupInfo
    Public Shared SetupInfo26 As New SetupInfo
    Public Shared SetupInfo27 As New SetupInfo
    Public Shared SetupInfo28 As New SetupInfo
    Public Shared SetupInfo29 As New SetupInfo
    Public Shared SetupInfo30 As New SetupInfo
    Public Shared SetupInfo31 As New SetupInfo
    Public Shared SetupInfo32 As New SetupInfo
    Public Shared SetupInfo33 As New SetupInfo
    Public Shared SetupInfo34 As New SetupInfo
    Public Shared SetupInfo35 As New SetupInfo
    Public Shared SetupInfo36 As New SetupInfo
    Public Shared SetupInfo37 As New SetupInfo
    Public Shared SetupInfo38 As New SetupInfo
    Public Shared SetupInfo39 As New SetupInfo
    Public Shared SetupInfo40 As New SetupInfo
    Public Shared SetupInfo41 As New SetupInfo
    Public Shared SetupInfo42 As New SetupInfo
    Public Shared SetupInfo43 As New SetupInfo
    Public Shared SetupInfo44 As New SetupInfo
    Public Shared SetupInfo45 As New SetupInfo
    Public Shared SetupInfo46 As New SetupInfo
    Public Shared SetupInfo47 As New SetupInfo
    Public Shared SetupInfo48 As New SetupInfo
    Public Shared SetupInfo49 As New SetupInfo
    Public Shared SetupInfo50 As New SetupInfo

    ' Dim Data Log Var Classes
    Public Shared DataLogSettings1 As New DataLogSettings
    ''' <summary>
    ''' Fifty independent DataLogSettings objects, created eagerly like the SetupInfo set.
    ''' DataLogSettings7, for example, is a different object from SetupInfo7 even though they share
    ''' a number.
    ''' </summary>
    Public Shared DataLogSettings2 As New DataLogSettings
    Public Shared DataLogSettings3 As New DataLogSettings
    Public Shared DataLogSettings4 As New DataLogSettings
    Public Shared DataLogSettings5 As New DataLogSettings
    Public Shared DataLogSettings6 As New DataLogSettings
    Public Shared DataLogSettings7 As New DataLogSettings
    Public Shared DataLogSettings8 As New DataLogSettings
    Public Shared DataLogSettings9 As New DataLogSettings
    Public Shared DataLogSettings10 As New DataLogSettings
    Public Shared DataLogSettings11 As New DataLogSettings
    Public Shared DataLogSettings12 As New DataLogSettings
    Public Shared DataLogSettings13 As New DataLogSettings
    Public Shared DataLogSettings14 As New DataLogSettings
    Public Shared DataLogSettings15 As New DataLogSettings
    Public Shared DataLogSettings16 As New DataLogSettings
    Public Shared DataLogSettings17 As New DataLogSettings
    Public Shared DataLogSettings18 As New DataLogSettings
    Public Shared DataLogSettings19 As New DataLogSettings
    Public Shared DataLogSettings20 As New DataLogSettings
    Public Shared DataLogSettings21 As New DataLogSettings
    Public Shared DataLogSettings22 As New DataLogSettings
    Public Shared DataLogSettings23 As New DataLogSettings
    Public Shared DataLogSettings24 As New DataLogSettings
    Public Shared DataLogSettings25 As New DataLogSettings
    Public Shared DataLogSettings26 As New DataLogSettings
    Public Shared DataLogSettings27 As New DataLogSettings
    Public Shared DataLogSettings28 As New DataLogSettings
    Public Shared DataLogSettings29 As New DataLogSettings
    Public Shared DataLogSettings30 As New DataLogSettings
    Public Shared DataLogSettings31 As New DataLogSettings
    Public Shared DataLogSettings32 As New DataLogSettings
    Public Shared DataLogSettings33 As New DataLogSettings
    Public Shared DataLogSettings34 As New DataLogSettings
    Public Shared DataLogSettings35 As New DataLogSettings
    Public Shared DataLogSettings36 As New DataLogSettings
    Public Shared DataLogSettings37 As New DataLogSettings
    Public Shared DataLogSettings38 As New DataLogSettings
    Public Shared DataLogSettings39 As New DataLogSettings
    Public Shared DataLogSettings40 As New DataLogSettings
    Public Shared DataLogSettings41 As New DataLogSettings
    Public Shared DataLogSettings42 As New DataLogSettings
    Public Shared DataLogSettings43 As New DataLogSettings
    Public Shared DataLogSettings44 As New DataLogSettings
    Public Shared DataLogSettings45 As New DataLogSettings
    Public Shared DataLogSettings46 As New DataLogSettings
    Public Shared DataLogSettings47 As New DataLogSettings
    Public Shared DataLogSettings48 As New DataLogSettings
    Public Shared DataLogSettings49 As New DataLogSettings
    Public Shared DataLogSettings50 As New DataLogSettings

    ' Report Settings Mgr Classes
    Public Shared ReportSettings1 As New ReportMgr
    ''' <summary>
    ''' Each ReportMgr constructor runs during type initialization. If any of these constructors
    ''' throws, the whole type initialization fails, and every later reference to MainStartup throws
    ''' TypeInitializationException for the rest of the process.
    ''' </summary>
    Public Shared ReportSettings2 As New ReportMgr
    Public Shared ReportSettings3 As New ReportMgr
    Public Shared ReportSettings4 As New ReportMgr
    Public Shared ReportSettings5 As New ReportMgr
    Public Shared ReportSettings6 As New ReportMgr
    Public Shared ReportSettings7 As New ReportMgr
    Public Shared ReportSettings8 As New ReportMgr
    Public Shared ReportSettings9 As New ReportMgr
    Public Shared ReportSettings10 As New ReportMgr
    Public Shared ReportSettings11 As New ReportMgr
    Public Shared ReportSettings12 As New ReportMgr
    Public Shared ReportSettings13 As New ReportMgr
    Public Shared ReportSettings14 As New ReportMgr
    Public Shared ReportSettings15 As New ReportMgr
    Public Shared ReportSettings16 As New ReportMgr
    Public Shared ReportSettings17 As New ReportMgr
    Public Shared ReportSettings18 As New ReportMgr
    Public Shared ReportSettings19 As New ReportMgr
    Public Shared ReportSettings20 As New ReportMgr
    Public Shared ReportSettings21 As New ReportMgr
    Public Shared ReportSettings22 As New ReportMgr
    Public Shared ReportSettings23 As New ReportMgr
    Public Shared ReportSettings24 As New ReportMgr
    Public Shared ReportSettings25 As New ReportMgr
    Public Shared ReportSettings26 As New ReportMgr
    Public Shared ReportSettings27 As New ReportMgr
    Public Shared ReportSettings28 As New ReportMgr
    Public Shared ReportSettings29 As New ReportMgr
    Public Shared ReportSettings30 As New ReportMgr
    Public Shared ReportSettings31 As New ReportMgr
    Public Shared ReportSettings32 As New ReportMgr
    Public Shared ReportSettings33 As New ReportMgr
    Public Shared ReportSettings34 As New ReportMgr
    Public Shared ReportSettings35 As New ReportMgr
    Public Shared ReportSettings36 As New ReportMgr
    Public Shared ReportSettings37 As New ReportMgr
    Public Shared ReportSettings38 As New ReportMgr
    Public Shared ReportSettings39 As New ReportMgr
    Public Shared ReportSettings40 As New ReportMgr
    Public Shared ReportSettings41 As New ReportMgr
    Public Shared ReportSettings42 As New ReportMgr
    Public Shared ReportSettings43 As New ReportMgr
    Public Shared ReportSettings44 As New ReportMgr
    Public Shared ReportSettings45 As New ReportMgr
    Public Shared ReportSettings46 As New ReportMgr
    Public Shared ReportSettings47 As New ReportMgr
    Public Shared ReportSettings48 As New ReportMgr
    Public Shared ReportSettings49 As New ReportMgr
    Public Shared ReportSettings50 As New ReportMgr

    ' SetupInfoOffLine
    Public Shared SetupInfoOffLine As New SetupInfo

    ' DoOnceFlag used in Activity Log on Main Form
    Public Shared FirstTimeFlag As Boolean = False

    ' Form 6 Menu Strip Manager
    Public Shared Menus As New MenuMgr

    ' Setup For ComScanManager Browser mode
    Public Shared SetupInfoScan As New SetupInfo

    ' Form 4 Tab Pages (if add more to Form 4 must bump up to 50 tabs)
    Public Shared F4T1 As New TabPage
    ''' <summary>
    ''' These TabPage objects outlive every form. In Windows Forms a control has only one parent, so
    ''' adding one of them to a TabControl removes it from any control it was in before. Disposing a
    ''' form that currently holds one also disposes that page, while the field goes on pointing at
    ''' the disposed object.
    ''' </summary>
    Public Shared F4T2 As New TabPage
    Public Shared F4T3 As New TabPage
    Public Shared F4T4 As New TabPage
    Public Shared F4T5 As New TabPage
    Public Shared F4T6 As New TabPage
    Public Shared F4T7 As New TabPage
    Public Shared F4T8 As New TabPage
    Public Shared F4T9 As New TabPage
    Public Shared F4T10 As New TabPage
    Public Shared F4T11 As New TabPage
    Public Shared F4T12 As New TabPage
    Public Shared F4T13 As New TabPage
    Public Shared F4T14 As New TabPage
    Public Shared F4T15 As New TabPage
    Public Shared F4T16 As New TabPage
    Public Shared F4T17 As New TabPage
    Public Shared F4T18 As New TabPage
    Public Shared F4T19 As New TabPage
    Public Shared F4T20 As New TabPage
    Public Shared F4T21 As New TabPage
    Public Shared F4T22 As New TabPage
    Public Shared F4T23 As New TabPage
    Public Shared F4T24 As New TabPage
    Public Shared F4T25 As New TabPage
    Public Shared F4T26 As New TabPage
    Public Shared F4T27 As New TabPage
    Public Shared F4T28 As New TabPage
    Public Shared F4T29 As New TabPage
    Public Shared F4T30 As New TabPage
    Public Shared F4T31 As New TabPage
    Public Shared F4T32 As New TabPage
    Public Shared F4T33 As New TabPage
    Public Shared F4T34 As New TabPage
    Public Shared F4T35 As New TabPage
    Public Shared F4T36 As New TabPage
    Public Shared F4T37 As New TabPage
    Public Shared F4T38 As New TabPage
    Public Shared F4T39 As New TabPage
    Public Shared F4T40 As New TabPage
    Public Shared F4T41 As New TabPage
    Public Shared F4T42 As New TabPage
    Public Shared F4T43 As New TabPage
    Public Shared F4T44 As New TabPage
    Public Shared F4T45 As New TabPage
    Public Shared F4T46 As New TabPage
    Public Shared F4T47 As New TabPage
    Public Shared F4T48 As New TabPage
    Public Shared F4T49 As New TabPage
    Public Shared F4T50 As New TabPage

    ' On Line/Off Line View Controls (if add more to Form 4 must bump up to 50 Mains)
    ' Make sure to change 3 spots when adding more Mains. !!!  22, 23, 419-431, 490 - online and offline, ControlOnLine and OffLine Main, F4 and F7 Main Spot
    Public Shared ControlMain1 As New Main1
    ''' <summary>
    ''' Fifty separate Main1 objects exist from type initialization whether or not their numbers are
    ''' ever used. Together with ControlMainOffLine, Main1's constructor therefore runs fifty-one
    ''' times before MainStartup's shared constructor body begins.
    ''' </summary>
    Public Shared ControlMain2 As New Main1
    Public Shared ControlMain3 As New Main1
    Public Shared ControlMain4 As New Main1
    Public Shared ControlMain5 As New Main1
    Public Shared ControlMain6 As New Main1
    Public Shared ControlMain7 As New Main1
    Public Shared ControlMain8 As New Main1
    Public Shared ControlMain9 As New Main1
    Public Shared ControlMain10 As New Main1
    Public Shared ControlMain11 As New Main1
    Public Shared ControlMain12 As New Main1
    Public Shared ControlMain13 As New Main1
    Public Shared ControlMain14 As New Main1
    Public Shared ControlMain15 As New Main1
    Public Shared ControlMain16 As New Main1
    Public Shared ControlMain17 As New Main1
    Public Shared ControlMain18 As New Main1
    Public Shared ControlMain19 As New Main1
    Public Shared ControlMain20 As New Main1
    Public Shared ControlMain21 As New Main1
    Public Shared ControlMain22 As New Main1
    Public Shared ControlMain23 As New Main1
    Public Shared ControlMain24 As New Main1
    Public Shared ControlMain25 As New Main1
    Public Shared ControlMain26 As New Main1
    Public Shared ControlMain27 As New Main1
    Public Shared ControlMain28 As New Main1
    Public Shared ControlMain29 As New Main1
    Public Shared ControlMain30 As New Main1
    Public Shared ControlMain31 As New Main1
    Public Shared ControlMain32 As New Main1
    Public Shared ControlMain33 As New Main1
    Public Shared ControlMain34 As New Main1
    Public Shared ControlMain35 As New Main1
    Public Shared ControlMain36 As New Main1
    Public Shared ControlMain37 As New Main1
    Public Shared ControlMain38 As New Main1
    Public Shared ControlMain39 As New Main1
    Public Shared ControlMain40 As New Main1
    Public Shared ControlMain41 As New Main1
    Public Shared ControlMain42 As New Main1
    Public Shared ControlMain43 As New Main1
    Public Shared ControlMain44 As New Main1
    Public Shared ControlMain45 As New Main1
    Public Shared ControlMain46 As New Main1
    Public Shared ControlMain47 As New Main1
    Public Shared ControlMain48 As New Main1
    Public Shared ControlMain49 As New Main1
    Public Shared ControlMain50 As New Main1


    ' Monitor Chart Control
    Public Shared Monitor1 As New MonitorChart

    ' Serial Com Start Order
    Public Shared LastSerialComs1 As Integer = 1
    ''' <summary>
    ''' Each LastSerialComs field starts holding its own number: LastSerialComs2 = 2, up to
    ''' LastSerialComs50 = 50. Code that swaps two of these changes that order for the whole
    ''' process.
    ''' </summary>
    Public Shared LastSerialComs2 As Integer = 2
    Public Shared LastSerialComs3 As Integer = 3
    Public Shared LastSerialComs4 As Integer = 4
    Public Shared LastSerialComs5 As Integer = 5
    Public Shared LastSerialComs6 As Integer = 6
    Public Shared LastSerialComs7 As Integer = 7
    Public Shared LastSerialComs8 As Integer = 8
    Public Shared LastSerialComs9 As Integer = 9
    Public Shared LastSerialComs10 As Integer = 10
    Public Shared LastSerialComs11 As Integer = 11
    Public Shared LastSerialComs12 As Integer = 12
    Public Shared LastSerialComs13 As Integer = 13
    Public Shared LastSerialComs14 As Integer = 14
    Public Shared LastSerialComs15 As Integer = 15
    Public Shared LastSerialComs16 As Integer = 16
    Public Shared LastSerialComs17 As Integer = 17
    Public Shared LastSerialComs18 As Integer = 18
    Public Shared LastSerialComs19 As Integer = 19
    Public Shared LastSerialComs20 As Integer = 20
    Public Shared LastSerialComs21 As Integer = 21
    Public Shared LastSerialComs22 As Integer = 22
    Public Shared LastSerialComs23 As Integer = 23
    Public Shared LastSerialComs24 As Integer = 24
    Public Shared LastSerialComs25 As Integer = 25
    Public Shared LastSerialComs26 As Integer = 26
    Public Shared LastSerialComs27 As Integer = 27
    Public Shared LastSerialComs28 As Integer = 28
    Public Shared LastSerialComs29 As Integer = 29
    Public Shared LastSerialComs30 As Integer = 30
    Public Shared LastSerialComs31 As Integer = 31
    Public Shared LastSerialComs32 As Integer = 32
    Public Shared LastSerialComs33 As Integer = 33
    Public Shared LastSerialComs34 As Integer = 34
    Public Shared LastSerialComs35 As Integer = 35
    Public Shared LastSerialComs36 As Integer = 36
    Public Shared LastSerialComs37 As Integer = 37
    Public Shared LastSerialComs38 As Integer = 38
    Public Shared LastSerialComs39 As Integer = 39
    Public Shared LastSerialComs40 As Integer = 40
    Public Shared LastSerialComs41 As Integer = 41
    Public Shared LastSerialComs42 As Integer = 42
    Public Shared LastSerialComs43 As Integer = 43
    Public Shared LastSerialComs44 As Integer = 44
    Public Shared LastSerialComs45 As Integer = 45
    Public Shared LastSerialComs46 As Integer = 46
    Public Shared LastSerialComs47 As Integer = 47
    Public Shared LastSerialComs48 As Integer = 48
    Public Shared LastSerialComs49 As Integer = 49
    Public Shared LastSerialComs50 As Integer = 50

    ''' <summary>
    ''' A separate Main1 instance outside ControlMain1 to ControlMain50, created at type
    ''' initialization like the rest.
    ''' </summary>
    Public Shared ControlMainOffLine As New Main1

    ''' <summary>
    ''' All 50 start False, and nothing in this class sets them.
    ''' </summary>
    Public Shared ControllerExists1 As Boolean = False
    ''' <summary>
    ''' Fifty independent Booleans, one per number. They are separate from ComError1 to 51 and
    ''' SerialComsFinished1 to 50, so a value in one set says nothing about the others.
    ''' </summary>
    Public Shared ControllerExists2 As Boolean = False
    Public Shared ControllerExists3 As Boolean = False
    Public Shared ControllerExists4 As Boolean = False
    Public Shared ControllerExists5 As Boolean = False
    Public Shared ControllerExists6 As Boolean = False
    Public Shared ControllerExists7 As Boolean = False
    Public Shared ControllerExists8 As Boolean = False
    Public Shared ControllerExists9 As Boolean = False
    Public Shared ControllerExists10 As Boolean = False
    Public Shared ControllerExists11 As Boolean = False
    Public Shared ControllerExists12 As Boolean = False
    Public Shared ControllerExists13 As Boolean = False
    Public Shared ControllerExists14 As Boolean = False
    Public Shared ControllerExists15 As Boolean = False
    Public Shared ControllerExists16 As Boolean = False
    Public Shared ControllerExists17 As Boolean = False
    Public Shared ControllerExists18 As Boolean = False
    Public Shared ControllerExists19 As Boolean = False
    Public Shared ControllerExists20 As Boolean = False
    Public Shared ControllerExists21 As Boolean = False
    Public Shared ControllerExists22 As Boolean = False
    Public Shared ControllerExists23 As Boolean = False
    Public Shared ControllerExists24 As Boolean = False
    Public Shared ControllerExists25 As Boolean = False
    Public Shared ControllerExists26 As Boolean = False
    Public Shared ControllerExists27 As Boolean = False
    Public Shared ControllerExists28 As Boolean = False
    Public Shared ControllerExists29 As Boolean = False
    Public Shared ControllerExists30 As Boolean = False
    Public Shared ControllerExists31 As Boolean = False
    Public Shared ControllerExists32 As Boolean = False
    Public Shared ControllerExists33 As Boolean = False
    Public Shared ControllerExists34 As Boolean = False
    Public Shared ControllerExists35 As Boolean = False
    Public Shared ControllerExists36 As Boolean = False
    Public Shared ControllerExists37 As Boolean = False
    Public Shared ControllerExists38 As Boolean = False
    Public Shared ControllerExists39 As Boolean = False
    Public Shared ControllerExists40 As Boolean = False
    Public Shared ControllerExists41 As Boolean = False
    Public Shared ControllerExists42 As Boolean = False
    Public Shared ControllerExists43 As Boolean = False
    Public Shared ControllerExists44 As Boolean = False
    Public Shared ControllerExists45 As Boolean = False
    Public Shared ControllerExists46 As Boolean = False
    Public Shared ControllerExists47 As Boolean = False
    Public Shared ControllerExists48 As Boolean = False
    Public Shared ControllerExists49 As Boolean = False
    Public Shared ControllerExists50 As Boolean = False


    ''' <summary>
    ''' All 50 start as empty strings, not Nothing, so Length and other string members can be used
    ''' on them before any address is assigned.
    ''' </summary>
    Public Shared NetworkAddress1 As String = ""
    ''' <summary>
    ''' These hold text only. Nothing in this class parses or validates them, so any format check
    ''' has to happen where they are read or written.
    ''' </summary>
    Public Shared NetworkAddress2 As String = ""
    Public Shared NetworkAddress3 As String = ""
    Public Shared NetworkAddress4 As String = ""
    Public Shared NetworkAddress5 As String = ""
    Public Shared NetworkAddress6 As String = ""
    Public Shared NetworkAddress7 As String = ""
    Public Shared NetworkAddress8 As String = ""
    Public Shared NetworkAddress9 As String = ""
    Public Shared NetworkAddress10 As String = ""
    Public Shared NetworkAddress11 As String = ""
    Public Shared NetworkAddress12 As String = ""
    Public Shared NetworkAddress13 As String = ""
    Public Shared NetworkAddress14 As String = ""
    Public Shared NetworkAddress15 As String = ""
    Public Shared NetworkAddress16 As String = ""
    Public Shared NetworkAddress17 As String = ""
    Public Shared NetworkAddress18 As String = ""
    Public Shared NetworkAddress19 As String = ""
    Public Shared NetworkAddress20 As String = ""
    Public Shared NetworkAddress21 As String = ""
    Public Shared NetworkAddress22 As String = ""
    Public Shared NetworkAddress23 As String = ""
    Public Shared NetworkAddress24 As String = ""
    Public Shared NetworkAddress25 As String = ""
    Public Shared NetworkAddress26 As String = ""
    Public Shared NetworkAddress27 As String = ""
    Public Shared NetworkAddress28 As String = ""
    Public Shared NetworkAddress29 As String = ""
    Public Shared NetworkAddress30 As String = ""
    Public Shared NetworkAddress31 As String = ""
    Public Shared NetworkAddress32 As String = ""
    Public Shared NetworkAddress33 As String = ""
    Public Shared NetworkAddress34 As String = ""
    Public Shared NetworkAddress35 As String = ""
    Public Shared NetworkAddress36 As String = ""
    Public Shared NetworkAddress37 As String = ""
    Public Shared NetworkAddress38 As String = ""
    Public Shared NetworkAddress39 As String = ""
    Public Shared NetworkAddress40 As String = ""
    Public Shared NetworkAddress41 As String = ""
    Public Shared NetworkAddress42 As String = ""
    Public Shared NetworkAddress43 As String = ""
    Public Shared NetworkAddress44 As String = ""
    Public Shared NetworkAddress45 As String = ""
    Public Shared NetworkAddress46 As String = ""
    Public Shared NetworkAddress47 As String = ""
    Public Shared NetworkAddress48 As String = ""
    Public Shared NetworkAddress49 As String = ""
    Public Shared NetworkAddress50 As String = ""

    ''' <summary>
    ''' Starts at 0, while LastSerialComs1 to 50 above start at 1 to 50, so 0 lies outside that
    ''' numbering.
    ''' </summary>
    Public Shared SerialComsStart As Integer = 0
    ''' <summary>
    ''' SetupError, LoginFlag and AddNewF4T are plain Booleans starting False. A True value left by
    ''' one form stays visible to every other form.
    ''' </summary>
    Public Shared SetupError As Boolean = False
    Public Shared LoginFlag As Boolean = False
    Public Shared AddNewF4T As Boolean = False
    ''' <summary>
    ''' Ehandle1 to Ehandle50 are Integers that all start at 0, so 0 cannot tell an unset field
    ''' apart from one that was set to 0.
    ''' </summary>
    Public Shared Ehandle1 As Integer = 0
    Public Shared Ehandle2 As Integer = 0
    Public Shared Ehandle3 As Integer = 0
    Public Shared Ehandle4 As Integer = 0
    Public Shared Ehandle5 As Integer = 0
    Public Shared Ehandle6 As Integer = 0
    Public Shared Ehandle7 As Integer = 0
    Public Shared Ehandle8 As Integer = 0
    Public Shared Ehandle9 As Integer = 0
    Public Shared Ehandle10 As Integer = 0
    Public Shared Ehandle11 As Integer = 0
    Public Shared Ehandle12 As Integer = 0
    Public Shared Ehandle13 As Integer = 0
    Public Shared Ehandle14 As Integer = 0
    Public Shared Ehandle15 As Integer = 0
    Public Shared Ehandle16 As Integer = 0
    Public Shared Ehandle17 As Integer = 0
    Public Shared Ehandle18 As Integer = 0
    Public Shared Ehandle19 As Integer = 0
    Public Shared Ehandle20 As Integer = 0
    Public Shared Ehandle21 As Integer = 0
    Public Shared Ehandle22 As Integer = 0
    Public Shared Ehandle23 As Integer = 0
    Public Shared Ehandle24 As Integer = 0
    Public Shared Ehandle25 As Integer = 0
    Public Shared Ehandle26 As Integer = 0
    Public Shared Ehandle27 As Integer = 0
    Public Shared Ehandle28 As Integer = 0
    Public Shared Ehandle29 As Integer = 0
    Public Shared Ehandle30 As Integer = 0
    Public Shared Ehandle31 As Integer = 0
    Public Shared Ehandle32 As Integer = 0
    Public Shared Ehandle33 As Integer = 0
    Public Shared Ehandle34 As Integer = 0
    Public Shared Ehandle35 As Integer = 0
    Public Shared Ehandle36 As Integer = 0
    Public Shared Ehandle37 As Integer = 0
    Public Shared Ehandle38 As Integer = 0
    Public Shared Ehandle39 As Integer = 0
    Public Shared Ehandle40 As Integer = 0
    Public Shared Ehandle41 As Integer = 0
    Public Shared Ehandle42 As Integer = 0
    Public Shared Ehandle43 As Integer = 0
    Public Shared Ehandle44 As Integer = 0
    Public Shared Ehandle45 As Integer = 0
    Public Shared Ehandle46 As Integer = 0
    Public Shared Ehandle47 As Integer = 0
    Public Shared Ehandle48 As Integer = 0
    Public Shared Ehandle49 As Integer = 0
    Public Shared Ehandle50 As Integer = 0

    ''' <summary>
    ''' Typed as Short and not Boolean, so each one can hold more than two states. All 50 start at
    ''' 0.
    ''' </summary>
    Public Shared SerialComsFinished1 As Short = 0
    ''' <summary>
    ''' Each is a Short, ranging from -32,768 to 32,767. Storing a larger Integer into one, such as
    ''' 40,000, throws OverflowException under the default checks.
    ''' </summary>
    Public Shared SerialComsFinished2 As Short = 0
    Public Shared SerialComsFinished3 As Short = 0
    Public Shared SerialComsFinished4 As Short = 0
    Public Shared SerialComsFinished5 As Short = 0
    Public Shared SerialComsFinished6 As Short = 0
    Public Shared SerialComsFinished7 As Short = 0
    Public Shared SerialComsFinished8 As Short = 0
    Public Shared SerialComsFinished9 As Short = 0
    Public Shared SerialComsFinished10 As Short = 0
    Public Shared SerialComsFinished11 As Short = 0
    Public Shared SerialComsFinished12 As Short = 0
    Public Shared SerialComsFinished13 As Short = 0
    Public Shared SerialComsFinished14 As Short = 0
    Public Shared SerialComsFinished15 As Short = 0
    Public Shared SerialComsFinished16 As Short = 0
    Public Shared SerialComsFinished17 As Short = 0
    Public Shared SerialComsFinished18 As Short = 0
    Public Shared SerialComsFinished19 As Short = 0
    Public Shared SerialComsFinished20 As Short = 0
    Public Shared SerialComsFinished21 As Short = 0
    Public Shared SerialComsFinished22 As Short = 0
    Public Shared SerialComsFinished23 As Short = 0
    Public Shared SerialComsFinished24 As Short = 0
    Public Shared SerialComsFinished25 As Short = 0
    Public Shared SerialComsFinished26 As Short = 0
    Public Shared SerialComsFinished27 As Short = 0
    Public Shared SerialComsFinished28 As Short = 0
    Public Shared SerialComsFinished29 As Short = 0
    Public Shared SerialComsFinished30 As Short = 0
    Public Shared SerialComsFinished31 As Short = 0
    Public Shared SerialComsFinished32 As Short = 0
    Public Shared SerialComsFinished33 As Short = 0
    Public Shared SerialComsFinished34 As Short = 0
    Public Shared SerialComsFinished35 As Short = 0
    Public Shared SerialComsFinished36 As Short = 0
    Public Shared SerialComsFinished37 As Short = 0
    Public Shared SerialComsFinished38 As Short = 0
    Public Shared SerialComsFinished39 As Short = 0
    Public Shared SerialComsFinished40 As Short = 0
    Public Shared SerialComsFinished41 As Short = 0
    Public Shared SerialComsFinished42 As Short = 0
    Public Shared SerialComsFinished43 As Short = 0
    Public Shared SerialComsFinished44 As Short = 0
    Public Shared SerialComsFinished45 As Short = 0
    Public Shared SerialComsFinished46 As Short = 0
    Public Shared SerialComsFinished47 As Short = 0
    Public Shared SerialComsFinished48 As Short = 0
    Public Shared SerialComsFinished49 As Short = 0
    Public Shared SerialComsFinished50 As Short = 0
    ''' <summary>
    ''' Eleven Boolean flags with the suffixes 97, 11 to 16, 24, 6, 8 and 7. They form no continuous
    ''' range and are unrelated to SerialComsFinished1 to 50 above, which are Short.
    ''' </summary>
    Public Shared SerialComsDone97 As Boolean = False
    Public Shared SerialComsDone11 As Boolean = False
    Public Shared SerialComsDone12 As Boolean = False
    Public Shared SerialComsDone13 As Boolean = False
    Public Shared SerialComsDone14 As Boolean = False
    Public Shared SerialComsDone15 As Boolean = False
    Public Shared SerialComsDone16 As Boolean = False
    Public Shared SerialComsDone24 As Boolean = False
    Public Shared SerialComsDone6 As Boolean = False
    Public Shared SerialComsDone8 As Boolean = False
    Public Shared SerialComsDone7 As Boolean = False

    ''' <summary>
    ''' A single Shared Boolean. Flipping it from two places in the same pass cancels out, since
    ''' both writes land on the same field.
    ''' </summary>
    Public Shared Toggle As Boolean = False
    ''' <summary>
    ''' Short tops out at 32,767. With integer overflow checks on, as they are by default in Visual
    ''' Basic, a count that goes past that throws OverflowException.
    ''' </summary>
    Public Shared TotalRowCount As Short = 0

    ''' <summary>
    ''' ComError1 to ComError51 all start False. With one Boolean per number, a True only marks that
    ''' an error was flagged; it carries no count and no detail.
    ''' </summary>
    Public Shared ComError1 As Boolean = False
    Public Shared ComError2 As Boolean = False
    Public Shared ComError3 As Boolean = False
    Public Shared ComError4 As Boolean = False
    Public Shared ComError5 As Boolean = False
    Public Shared ComError6 As Boolean = False
    Public Shared ComError7 As Boolean = False
    Public Shared ComError8 As Boolean = False
    Public Shared ComError9 As Boolean = False
    Public Shared ComError10 As Boolean = False
    Public Shared ComError11 As Boolean = False
    Public Shared ComError12 As Boolean = False
    Public Shared ComError13 As Boolean = False
    Public Shared ComError14 As Boolean = False
    Public Shared ComError15 As Boolean = False
    Public Shared ComError16 As Boolean = False
    Public Shared ComError17 As Boolean = False
    Public Shared ComError18 As Boolean = False
    Public Shared ComError19 As Boolean = False
    Public Shared ComError20 As Boolean = False
    Public Shared ComError21 As Boolean = False
    Public Shared ComError22 As Boolean = False
    Public Shared ComError23 As Boolean = False
    Public Shared ComError24 As Boolean = False
    Public Shared ComError25 As Boolean = False
    Public Shared ComError26 As Boolean = False
    Public Shared ComError27 As Boolean = False
    Public Shared ComError28 As Boolean = False
    Public Shared ComError29 As Boolean = False
    Public Shared ComError30 As Boolean = False
    Public Shared ComError31 As Boolean = False
    Public Shared ComError32 As Boolean = False
    Public Shared ComError33 As Boolean = False
    Public Shared ComError34 As Boolean = False
    Public Shared ComError35 As Boolean = False
    Public Shared ComError36 As Boolean = False
    Public Shared ComError37 As Boolean = False
    Public Shared ComError38 As Boolean = False
    Public Shared ComError39 As Boolean = False
    Public Shared ComError40 As Boolean = False
    Public Shared ComError41 As Boolean = False
    Public Shared ComError42 As Boolean = False
    Public Shared ComError43 As Boolean = False
    Public Shared ComError44 As Boolean = False
    Public Shared ComError45 As Boolean = False
    Public Shared ComError46 As Boolean = False
    Public Shared ComError47 As Boolean = False
    Public Shared ComError48 As Boolean = False
    Public Shared ComError49 As Boolean = False
    Public Shared ComError50 As Boolean = False
    ''' <summary>
    ''' This set runs to 51, one more than the 50 used by the other per-number sets.
    ''' </summary>
    Public Shared ComError51 As Boolean = False

    ''' <summary>
    ''' Only the declared value feeds Offset1 to Offset8. Assigning OffsetValue at run time leaves
    ''' those eight as already computed.
    ''' </summary>
    Public Shared OffsetValue As Integer = 8500
    ''' <summary>
    ''' Has no link to OffsetValue or to Offset1 to Offset8. It starts at 0 and holds only what is
    ''' assigned to it.
    ''' </summary>
    Public Shared Offset As Integer = 0
    ''' <summary>
    ''' Derived once, at type initialization, from OffsetValue: Offset1 = 0, Offset2 = 8500, Offset3
    ''' = 17000, up to Offset8 = 7 * 8500 = 59500. Shared initializers run in textual order, so
    ''' OffsetValue must stay declared above these lines.
    ''' </summary>
    Public Shared Offset1 As Integer = 0 * OffsetValue
    ''' <summary>
    ''' Number n from 1 to 8 maps to (n - 1) * 8500. For example, Offset5 = 4 * 8500 = 34,000, and
    ''' neighbouring offsets always differ by 8500. Even Offset8 at 59,500 is far below Integer's
    ''' limit.
    ''' </summary>
    Public Shared Offset2 As Integer = 1 * OffsetValue
    Public Shared Offset3 As Integer = 2 * OffsetValue
    Public Shared Offset4 As Integer = 3 * OffsetValue
    Public Shared Offset5 As Integer = 4 * OffsetValue
    Public Shared Offset6 As Integer = 5 * OffsetValue
    Public Shared Offset7 As Integer = 6 * OffsetValue
    Public Shared Offset8 As Integer = 7 * OffsetValue


    ''' <summary>
    ''' A single Boolean that starts False. There is no RuiUsed2 or higher in this class.
    ''' </summary>
    Public Shared RuiUsed1 As Boolean = False
    ''' <summary>
    ''' UInteger, so 1,000,000 sits well inside the range. The value cannot go below zero; under the
    ''' default overflow checks, subtracting past zero throws OverflowException.
    ''' </summary>
    Public Shared TimeoutCount As UInteger = 1000000

    ''' <summary>
    ''' An Integer set to 1, not a Boolean. Code can therefore store values other than 0 and 1 in
    ''' it.
    ''' </summary>
    Public Shared SecondsDelaySwitch As Integer = 1

    ''' <summary>
    ''' Starts at 30 and, being Shared, any change to it lasts for the process.
    ''' </summary>
    Public Shared GetProfileCount As Integer = 30

    ''' <summary>
    ''' Declared with upper bound 51, so each array holds 52 elements, indices 0 to 51. Numbers 1 to
    ''' 51 fit directly, with index 0 left over.
    ''' </summary>
    Public Shared AlarmArray(51) As Boolean
    ''' <summary>
    ''' Same shape as AlarmArray: 52 Booleans, indices 0 to 51, all False. An array is a reference,
    ''' so a variable assigned from this field shares its elements, and a write through either is
    ''' seen by both.
    ''' </summary>
    Public Shared EOPArray(51) As Boolean

    ''' <summary>
    ''' These identity fields all start as empty strings. An empty value cannot be told apart from a
    ''' value that was read back as empty.
    ''' </summary>
    Public Shared LoadProfileNum As String = ""
    Public Shared ModelNumber As String = ""
    Public Shared SoftwareRev As String = ""
    Public Shared DateofMan As String = ""
    Public Shared SerialNum As String = ""
    ''' <summary>
    ''' Integer starting at 0, kept apart from the string fields above it.
    ''' </summary>
    Public Shared ControlType As Integer = 0

    ''' <summary>
    ''' Twelve strings in three groups of four: source, units and type for PV1 to PV4. Each group
    ''' holds its number in the field name and is never merged into an array.
    ''' </summary>
    Public Shared PV1Source As String = ""
    Public Shared PV2Source As String = ""
    Public Shared PV3Source As String = ""
    Public Shared PV4Source As String = ""
    Public Shared PV1Units As String = ""
    Public Shared PV2Units As String = ""
    Public Shared PV3Units As String = ""
    Public Shared PV4Units As String = ""
    Public Shared PV1Type As String = ""
    Public Shared PV2Type As String = ""
    Public Shared PV3Type As String = ""
    Public Shared PV4Type As String = ""
    ''' <summary>
    ''' Three strings, not four like the PV groups above.
    ''' </summary>
    Public Shared F4Input1 As String = ""
    Public Shared F4Input2 As String = ""
    Public Shared F4Input3 As String = ""
    ''' <summary>
    ''' Date and time are held as two separate strings, not a DateTime. Any comparison or arithmetic
    ''' on them needs parsing first, and the two have to be combined to form one moment.
    ''' </summary>
    Public Shared RTCDate As String = ""
    Public Shared RTCTime As String = ""
    ''' <summary>
    ''' Held as the string "0", not a number, so it has to be parsed before any arithmetic.
    ''' </summary>
    Public Shared DiagRowNumber As String = "0"

    ''' <summary>
    ''' Two separate flags rather than one state. Both can be False, and both can be True, unless
    ''' the code that sets them clears the other.
    ''' </summary>
    Public Shared UserLoggedInFlg As Boolean = False
    Public Shared UserLoggedOutFlg As Boolean = False

    ''' <summary>
    ''' Three independent Booleans. AdamUsed2 is its own field and is not derived from AdamUsed.
    ''' </summary>
    Public Shared RmsUsed As Boolean = False
    Public Shared AdamUsed As Boolean = False
    Public Shared AdamUsed2 As Boolean = False

    ''' <summary>
    ''' MonitorSetup, MonitorEdit and MonitorTypeFlag start False and are independent of each other.
    ''' </summary>
    Public Shared MonitorSetup As Boolean = False
    Public Shared MonitorEdit As Boolean = False
    Public Shared MonitorTypeFlag As Boolean = False

    ''' <summary>
    ''' Twenty-five Integer counters starting at 0. Like ProfileStatus1 to 25, they cover only 25
    ''' numbers, so there is no counter for numbers 26 to 50 of the other sets.
    ''' </summary>
    Public Shared ProfileStatCntr1 As Integer = 0
    Public Shared ProfileStatCntr2 As Integer = 0
    Public Shared ProfileStatCntr3 As Integer = 0
    Public Shared ProfileStatCntr4 As Integer = 0
    Public Shared ProfileStatCntr5 As Integer = 0
    Public Shared ProfileStatCntr6 As Integer = 0
    Public Shared ProfileStatCntr7 As Integer = 0
    Public Shared ProfileStatCntr8 As Integer = 0
    Public Shared ProfileStatCntr9 As Integer = 0
    Public Shared ProfileStatCntr10 As Integer = 0
    Public Shared ProfileStatCntr11 As Integer = 0
    Public Shared ProfileStatCntr12 As Integer = 0
    Public Shared ProfileStatCntr13 As Integer = 0
    Public Shared ProfileStatCntr14 As Integer = 0
    Public Shared ProfileStatCntr15 As Integer = 0
    Public Shared ProfileStatCntr16 As Integer = 0
    Public Shared ProfileStatCntr17 As Integer = 0
    Public Shared ProfileStatCntr18 As Integer = 0
    Public Shared ProfileStatCntr19 As Integer = 0
    Public Shared ProfileStatCntr20 As Integer = 0
    Public Shared ProfileStatCntr21 As Integer = 0
    Public Shared ProfileStatCntr22 As Integer = 0
    Public Shared ProfileStatCntr23 As Integer = 0
    Public Shared ProfileStatCntr24 As Integer = 0
    Public Shared ProfileStatCntr25 As Integer = 0

    ''' <summary>
    ''' All 25 start at 4, not 0. This set and ProfileStatCntr1 to 25 above stop at 25, while most
    ''' numbered sets in this class run to 50.
    ''' </summary>
    Public Shared ProfileStatus1 As Integer = 4
    ''' <summary>
    ''' Starts at 4 like the rest of this set. A check that treats 0 as the unset state does not
    ''' match these fields' starting value.
    ''' </summary>
    Public Shared ProfileStatus2 As Integer = 4
    Public Shared ProfileStatus3 As Integer = 4
    Public Shared ProfileStatus4 As Integer = 4
    Public Shared ProfileStatus5 As Integer = 4
    Public Shared ProfileStatus6 As Integer = 4
    Public Shared ProfileStatus7 As Integer = 4
    Public Shared ProfileStatus8 As Integer = 4
    Public Shared ProfileStatus9 As Integer = 4
    Public Shared ProfileStatus10 As Integer = 4
    Public Shared ProfileStatus11 As Integer = 4
    Public Shared ProfileStatus12 As Integer = 4
    Public Shared ProfileStatus13 As Integer = 4
    Public Shared ProfileStatus14 As Integer = 4
    Public Shared ProfileStatus15 As Integer = 4
    Public Shared ProfileStatus16 As Integer = 4
    Public Shared ProfileStatus17 As Integer = 4
    Public Shared ProfileStatus18 As Integer = 4
    Public Shared ProfileStatus19 As Integer = 4
    Public Shared ProfileStatus20 As Integer = 4
    Public Shared ProfileStatus21 As Integer = 4
    Public Shared ProfileStatus22 As Integer = 4
    Public Shared ProfileStatus23 As Integer = 4
    Public Shared ProfileStatus24 As Integer = 4
    Public Shared ProfileStatus25 As Integer = 4

    ''' <summary>
    ''' Sixteen offsets and sixteen values, paired by number. Offsets start at 0.0 and values at an
    ''' empty string.
    ''' </summary>
    Public Shared MonitorOffset1 As Double = 0.0
    ''' <summary>
    ''' Doubles starting at 0.0. Adding an offset of 0.0 leaves a value unchanged, so an unset
    ''' offset has no effect on the number it is added to.
    ''' </summary>
    Public Shared MonitorOffset2 As Double = 0.0
    Public Shared MonitorOffset3 As Double = 0.0
    Public Shared MonitorOffset4 As Double = 0.0
    Public Shared MonitorOffset5 As Double = 0.0
    Public Shared MonitorOffset6 As Double = 0.0
    Public Shared MonitorOffset7 As Double = 0.0
    Public Shared MonitorOffset8 As Double = 0.0
    Public Shared MonitorOffset9 As Double = 0.0
    Public Shared MonitorOffset10 As Double = 0.0
    Public Shared MonitorOffset11 As Double = 0.0
    Public Shared MonitorOffset12 As Double = 0.0
    Public Shared MonitorOffset13 As Double = 0.0
    Public Shared MonitorOffset14 As Double = 0.0
    Public Shared MonitorOffset15 As Double = 0.0
    Public Shared MonitorOffset16 As Double = 0.0
    ''' <summary>
    ''' The value is text while its offset is a Double, so it has to be parsed before the two can be
    ''' combined. The starting empty string does not parse: Double.Parse throws FormatException and
    ''' Double.TryParse returns False.
    ''' </summary>
    Public Shared MonitorValue1 As String = ""
    Public Shared MonitorValue2 As String = ""
    Public Shared MonitorValue3 As String = ""
    Public Shared MonitorValue4 As String = ""
    Public Shared MonitorValue5 As String = ""
    Public Shared MonitorValue6 As String = ""
    Public Shared MonitorValue7 As String = ""
    Public Shared MonitorValue8 As String = ""
    Public Shared MonitorValue9 As String = ""
    Public Shared MonitorValue10 As String = ""
    Public Shared MonitorValue11 As String = ""
    Public Shared MonitorValue12 As String = ""
    Public Shared MonitorValue13 As String = ""
    Public Shared MonitorValue14 As String = ""
    Public Shared MonitorValue15 As String = ""
    Public Shared MonitorValue16 As String = ""

    ''' <summary>
    ''' Each array holds 50 elements, indices 0 to 49. Index 50 throws IndexOutOfRangeException, so
    ''' a 1-based number from 1 to 50 has to be reduced by one before it is used as an index here.
    ''' </summary>
    Public Shared ComPortArray1(49) As Integer
    ''' <summary>
    ''' Fifty separate zero-filled arrays of 50 Integers each. ComPortArray7(0), for example, is a
    ''' different slot from ComPortArray8(0).
    ''' </summary>
    Public Shared ComPortArray2(49) As Integer
    Public Shared ComPortArray3(49) As Integer
    Public Shared ComPortArray4(49) As Integer
    Public Shared ComPortArray5(49) As Integer
    Public Shared ComPortArray6(49) As Integer
    Public Shared ComPortArray7(49) As Integer
    Public Shared ComPortArray8(49) As Integer
    Public Shared ComPortArray9(49) As Integer
    Public Shared ComPortArray10(49) As Integer
    Public Shared ComPortArray11(49) As Integer
    Public Shared ComPortArray12(49) As Integer
    Public Shared ComPortArray13(49) As Integer
    Public Shared ComPortArray14(49) As Integer
    Public Shared ComPortArray15(49) As Integer
    Public Shared ComPortArray16(49) As Integer
    Public Shared ComPortArray17(49) As Integer
    Public Shared ComPortArray18(49) As Integer
    Public Shared ComPortArray19(49) As Integer
    Public Shared ComPortArray20(49) As Integer
    Public Shared ComPortArray21(49) As Integer
    Public Shared ComPortArray22(49) As Integer
    Public Shared ComPortArray23(49) As Integer
    Public Shared ComPortArray24(49) As Integer
    Public Shared ComPortArray25(49) As Integer
    Public Shared ComPortArray26(49) As Integer
    Public Shared ComPortArray27(49) As Integer
    Public Shared ComPortArray28(49) As Integer
    Public Shared ComPortArray29(49) As Integer
    Public Shared ComPortArray30(49) As Integer
    Public Shared ComPortArray31(49) As Integer
    Public Shared ComPortArray32(49) As Integer
    Public Shared ComPortArray33(49) As Integer
    Public Shared ComPortArray34(49) As Integer
    Public Shared ComPortArray35(49) As Integer
    Public Shared ComPortArray36(49) As Integer
    Public Shared ComPortArray37(49) As Integer
    Public Shared ComPortArray38(49) As Integer
    Public Shared ComPortArray39(49) As Integer
    Public Shared ComPortArray40(49) As Integer
    Public Shared ComPortArray41(49) As Integer
    Public Shared ComPortArray42(49) As Integer
    Public Shared ComPortArray43(49) As Integer
    Public Shared ComPortArray44(49) As Integer
    Public Shared ComPortArray45(49) As Integer
    Public Shared ComPortArray46(49) As Integer
    Public Shared ComPortArray47(49) As Integer
    Public Shared ComPortArray48(49) As Integer
    Public Shared ComPortArray49(49) As Integer
    Public Shared ComPortArray50(49) As Integer

    Public Shared UserValueText As String = "" ' Used for login page data entries.

    ' User/PIN information (shared between multiple forms)
    Public Shared CurrentPassword As String = ""
    ''' <summary>
    ''' NewPassword, CurrentUser, CurrentPIN and NewPIN start empty and keep the last value written
    ''' by any form until something overwrites them.
    ''' </summary>
    Public Shared NewPassword As String = ""
    Public Shared CurrentUser As String = ""
    Public Shared CurrentPIN As String = ""
    Public Shared NewPIN As String = ""


    ''' <summary>
    ''' AutoLogoutTime and CurrentLockTime are Integers starting at 0. Their unit is fixed by the
    ''' code that fills and reads them, not here.
    ''' </summary>
    Public Shared AutoLogoutTime As Integer = 0
    ''' <summary>
    ''' Empty at start. A name stored here stays for the process unless code clears it.
    ''' </summary>
    Public Shared LockedOutUser As String = ""
    ''' <summary>
    ''' Starts at 0, the same starting value as AutoLogoutTime, but the two are separate fields.
    ''' </summary>
    Public Shared CurrentLockTime As Integer = 0
    ''' <summary>
    ''' Defaults to three. Like LoginFailedAttempts it is Shared, so a change made from one form
    ''' applies to all of them.
    ''' </summary>
    Public Shared LoginFailAttemptsLimit As Integer = 3
    ''' <summary>
    ''' An Integer, unlike DiagRowNumber above, which holds its row number as a string.
    ''' </summary>
    Public Shared D4TRowNumber As Integer = 0
    ''' <summary>
    ''' Starts as an empty string, not Nothing.
    ''' </summary>
    Public Shared ViewDataFile As String = ""

    ' To catch max/min value reached of x axis.
    Public Shared MaxPrivate As Double = 0.0
    ''' <summary>
    ''' The starting pair is reversed, with the minimum at 1,000,000 above the maximum at 0.0, so
    ''' until both are updated they describe no range at all. A sample above 1,000,000 cannot lower
    ''' MinPrivate by comparison, and a negative sample cannot raise MaxPrivate.
    ''' </summary>
    Public Shared MinPrivate As Double = 1000000
    ''' <summary>
    ''' Starts False and keeps its last value across forms.
    ''' </summary>
    Public Shared StartWindowFlag As Boolean = False

    ' Exception handling state
    Public Shared RecentEvents As New List(Of String)
    ''' <summary>
    ''' A plain Object used only as a SyncLock target. List(Of T) does no locking of its own, so
    ''' concurrent Add or read calls on RecentEvents from different threads have to share one lock
    ''' object like this.
    ''' </summary>
    Public Shared ExceptionLock As New Object

    ' Modbus poll periods (ms), passed as the last argument of every request. UpdateRate0 stays 0, a
    ' one-shot request run with UpdateOnce. 1 to 10 start at the F4T rate; Main1.ConfigureUpdateRates
    ' sets them per controller type.
    Public Shared UpdateRate0 As Integer = 0
    ''' <summary>
    ''' Each name carries its own "As Integer = 3000". Visual Basic rejects one initializer shared
    ''' by several names in a single declarator, such as "A, B As Integer = 3000". That is why
    ''' PLCInputAddr and the fields declared with it further down have no initializers.
    ''' </summary>
    Public Shared UpdateRate1 As Integer = 3000, UpdateRate2 As Integer = 3000, UpdateRate3 As Integer = 3000, UpdateRate4 As Integer = 3000, UpdateRate5 As Integer = 3000, UpdateRate6 As Integer = 3000, UpdateRate7 As Integer = 3000, UpdateRate8 As Integer = 3000, UpdateRate9 As Integer = 3000, UpdateRate10 As Integer = 3000
    ' True once the Modbus control's LicenseKey has been sent in this process.
    Public Shared LicenseFlag As Boolean = False
    ' Reply timeout (ms) given to each panel's control, and the pause (ms) between serial polls.
    Public Shared ComTimeout As Integer = 1000
    ''' <summary>
    ''' 0 means no pause between polls until something assigns a value.
    ''' </summary>
    Public Shared PollDelay As Integer = 0
    ' Screen scale factors read by the forms' Load when Menus.DisplayScale is set; 1 keeps the designer size.
    Public Shared widthScale As Single = 1
    ''' <summary>
    ''' Scale factors of 1 leave sizes unchanged. A control 200 wide times widthScale 1.5 gives 300,
    ''' while 1 keeps 200.
    ''' </summary>
    Public Shared heightScale As Single = 1
    Public Shared fontScale As Single = 1
    ''' <summary>
    ''' A fourth Single starting at 1, separate from the width, height and font factors.
    ''' </summary>
    Public Shared TestScale As Single = 1
    ''' <summary>
    ''' Starts as an empty list. It is Shared, so entries added while one form loads are still there
    ''' when another form reads the list.
    ''' </summary>
    Public Shared m_Controls As New List(Of ControlStruct)
    ' Users (Users_sh.xml + Users_dt.xml, read by Login1/Security1) and the registration serial number.
    Public Shared UserTable As New DataTable("Users")
    ''' <summary>
    ''' Created without a TableName, unlike UserTable. DataTable.WriteXml throws
    ''' InvalidOperationException when the table has no name, so one has to be set before this
    ''' table, SavedValues, CommsDataTable or AuditDataTable is written that way.
    ''' </summary>
    Public Shared CodeTable As New DataTable
    ''' <summary>
    ''' Starts empty. As a Shared string it keeps whatever was last assigned for the rest of the
    ''' process.
    ''' </summary>
    Public Shared AccessPW As String = ""
    Public Shared UserSignature As String = ""
    Public Shared UserNotes2 As String = ""
    Public Shared MeanofChange As String = ""
    ''' <summary>
    ''' False by default, so nothing counts as accepted until code sets it True.
    ''' </summary>
    Public Shared AcceptReport As Boolean = False
    ' Audit trail state shared by AddAudit, AuditTrail and AuditTrailHistory.
    Public Shared AuditFileName As String = ""
    ''' <summary>
    ''' AuditDataRow and AuditHeaderRow are separate strings. Nothing here keeps their contents in
    ''' step.
    ''' </summary>
    Public Shared AuditDataRow As String = ""
    Public Shared AuditHeaderRow As String = ""
    ''' <summary>
    ''' Created empty with no columns, like SavedValues. Columns have to exist before rows can be
    ''' added.
    ''' </summary>
    Public Shared AuditDataTable As New DataTable
    ''' <summary>
    ''' Both streams start as Nothing. Each field holds one open stream at a time, and assigning a
    ''' new FileStream does not close the one it replaces, so Close or Dispose the old stream first
    ''' or its file handle stays open.
    ''' </summary>
    Public Shared AuditfsInput As FileStream
    Public Shared AuditfsOutput As FileStream
    ''' <summary>
    ''' Starts as an empty string, which System.IO methods reject as a path, so a file name has to
    ''' be assigned before use.
    ''' </summary>
    Public Shared strFileToEncrypt As String = ""
    ' AES transforms of Encrypt.PlainText and Decrypt.EncryptText, keyed as User.Encrypt keys its own: a new one on
    ' each use, so each message starts from the key's IV (a CBC transform kept across messages chains them under Mono).
    Private Shared ReadOnly SettingsKeyIV As Byte() = New Rfc2898DeriveBytes("ENCRYPTION_KEY_PLACEHOLDER", New Byte(12) {}).GetBytes(48)
    ''' <summary>
    ''' Encoding.Unicode is UTF-16 little-endian, two bytes per ordinary character, and GetBytes
    ''' adds no byte-order mark. For example, "hello" becomes 10 bytes; with AES's default PKCS7
    ''' padding that fills one 16-byte block, while 8 characters make 16 bytes, which padding grows
    ''' to 32.
    ''' </summary>
    Public Shared enc As System.Text.Encoding = System.Text.Encoding.Unicode
    ''' <summary>
    ''' Each read creates a new Aes object and a new transform, and the caller owns the transform it
    ''' gets. The 48 derived bytes are computed once at type initialization by Rfc2898DeriveBytes
    ''' with its default iteration count and hash, so every call in every run gets the same key and
    ''' IV. Data written in one run therefore decrypts in another, and changing the derivation makes
    ''' existing data unreadable.
    ''' </summary>
    Public Shared ReadOnly Property encryptor As ICryptoTransform
        Get
            ' Take(32) gives the 32-byte AES-256 key and Skip(32) the remaining 16 bytes as the
            ' IV, AES's block size. ToArray builds new arrays, so the shared byte array itself is
            ' never handed out.
            Return Aes.Create().CreateEncryptor(SettingsKeyIV.Take(32).ToArray(), SettingsKeyIV.Skip(32).ToArray())
        End Get
    End Property
    ''' <summary>
    ''' Must split SettingsKeyIV exactly as encryptor does. Any difference in key or IV gives a
    ''' decryptor that cannot read what encryptor produced.
    ''' </summary>
    Public Shared ReadOnly Property decryptor As ICryptoTransform
        Get
            ' Same split as in encryptor: bytes 0 to 31 as the key and 32 to 47 as the IV.
            ' Aes.Create defaults to CBC mode with PKCS7 padding on both sides.
            Return Aes.Create().CreateDecryptor(SettingsKeyIV.Take(32).ToArray(), SettingsKeyIV.Skip(32).ToArray())
        End Get
    End Property
    ' Controller set-up and panel state.
    Public Shared D4TDisplayUnits As Integer = 0
    ''' <summary>
    ''' AlarmNumber and D4TDisplayUnits start at 0 and keep their last value across forms.
    ''' </summary>
    Public Shared AlarmNumber As Integer = 0
    ''' <summary>
    ''' An Integer, not a Boolean like FirstTimeFlag, so it can hold more than two states.
    ''' </summary>
    Public Shared FirstTimeFlag2 As Integer = 0
    Public Shared ScanEnabled As Boolean = False
    ''' <summary>
    ''' Starts as an empty string. It holds text only, and nothing here checks its format.
    ''' </summary>
    Public Shared TempIPAddress As String = ""
    ''' <summary>
    ''' Uses the default comparer, which is ordinal and case-sensitive. Add with an existing key
    ''' throws ArgumentException, assigning through the indexer overwrites instead, and reading a
    ''' missing key through the indexer throws KeyNotFoundException, so ContainsKey or TryGetValue
    ''' is needed first.
    ''' </summary>
    Public Shared SavedIPs As New Dictionary(Of String, String)
    ''' <summary>
    ''' A string, not an Integer, even though it refers to a number. It has to be parsed before it
    ''' can select anything numerically.
    ''' </summary>
    Public Shared ControlMainNum As String = ""
    ''' <summary>
    ''' Isloaded, OEMEnable and ProductMapCkBx are independent Booleans, all False at start.
    ''' </summary>
    Public Shared Isloaded As Boolean = False
    Public Shared OEMEnable As Boolean = False
    Public Shared ProductMapCkBx As Boolean = False
    ''' <summary>
    ''' An Integer address starting at 0. There is no MonitorTempAddr2 in this class.
    ''' </summary>
    Public Shared MonitorTempAddr1 As Integer = 0
    ''' <summary>
    ''' With no initializer, all three Integers start at 0 by default.
    ''' </summary>
    Public Shared PLCInputAddr, PLCOutputAddr, PLCRegisterAddr As Integer
    ''' <summary>
    ''' With no initializer, these ten strings start as Nothing, unlike most strings in this class,
    ''' which start as "". Calling .Length on one before assignment throws NullReferenceException,
    ''' while Visual Basic's Len() and comparisons with "" treat Nothing as empty.
    ''' </summary>
    Public Shared ScanInput1, ScanInput2, ScanInput3, ScanInput4, ScanInput5 As String
    ''' <summary>
    ''' Each label is its own field, matching ScanInput1 to 5 by number only.
    ''' </summary>
    Public Shared ScanInputLbl1, ScanInputLbl2, ScanInputLbl3, ScanInputLbl4, ScanInputLbl5 As String
    ' Chart points kept per series before the oldest is dropped (as Main1.MaxPoints).
    Public Shared MaxDataPoints As Integer = 50000
    ' Historical view (ViewData/DataView) axis names and scales.
    Public Shared ManualDataView As Boolean = False
    ''' <summary>
    ''' ProfileName, YAxisName and YAxisName2 start as empty strings.
    ''' </summary>
    Public Shared ProfileName As String = ""
    Public Shared YAxisName As String = ""
    Public Shared YAxisName2 As String = ""
    ''' <summary>
    ''' Six Doubles with no initializer, all 0.0 by default. A high and low scale both at 0 describe
    ''' a zero-width range until real values are assigned.
    ''' </summary>
    Public Shared YaxisScaleHigh, YaxisScaleLow, Y1ScaleMax, Y1ScaleMin, Y2ScaleMax, Y2ScaleMin As Double
    ' Communication log file (all channels) and per-channel overrides by AxMbaxp name.
    Public Shared ComFilePath As String = ""
    ''' <summary>
    ''' Same rules as SavedIPs: duplicate keys throw on Add, and missing keys throw on an indexer
    ''' read. A channel with no entry here has no override of its own.
    ''' </summary>
    Public Shared ComFilePaths As New Dictionary(Of String, String)
    ' Serial-port access locks of channels 1 to 4 (see the ResultOk handlers).
    Public Shared locObj1 As New Object, locObj2 As New Object, locObj3 As New Object, locObj4 As New Object
    ''' <summary>
    ''' Private, and filled only by the shared constructor's catch block. Because it is declared
    ''' last, a shared field initializer above it that referred to it would find Nothing; the
    ''' constructor body runs only after every initializer, so the list is ready by then.
    ''' </summary>
    Private Shared _initializationErrors As New List(Of String)
End Class
