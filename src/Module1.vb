' Holds the program's shared state as public module fields that any code in the project can read
' and write directly. The fields cover OLE DB objects and connection strings, per-channel
' calibration and display arrays, very large sample and event buffers, patient and study details,
' and structures that describe training and study flow. No member here has logic of its own. The
' only code that runs is the field initializers, which execute in declaration order when the
' module is first touched, so a field sized or valued from an earlier field depends on that order.
' The Declare statements bind native functions, which are loaded on first call.
Imports System.IO
Imports System.IO.Ports
Imports System.Data.OleDb
Imports microsoft.win32

Module Module1

    ''' <summary>
    ''' These OLE DB objects have no initializer and start as Nothing, so a caller must create and
    ''' open the connection before any command, reader or adapter uses it. Every routine that
    ''' touches these fields shares the same instances.
    ''' </summary>
    Public oleDbConnection1 As OleDb.OleDbConnection
    Public DataSet As System.Data.DataSet
    Public oleDbCmd As OleDb.OleDbCommand
    Public oleDbReader As OleDb.OleDbDataReader
    Public oleDbAdp As OleDb.OleDbDataAdapter
    Public strConnect As String

    ''' <summary>
    ''' Binds the ANSI sndPlaySoundA entry of winmm.dll. A Declare with no charset marshals
    ''' SoundName as ANSI, so a file name with characters outside the system code page may not
    ''' resolve.
    ''' </summary>
    Declare Function sndPlay Lib "winmm.dll" Alias "sndPlaySoundA" (ByVal SoundName As String, ByVal Flags As Integer) As Integer
    ''' <summary>
    ''' Built once during module initialization from the startup folder, giving
    ''' &lt;startup&gt;\Data\GI.mdb. Moving the database file after start-up is not reflected in
    ''' this string.
    ''' </summary>
    Public strConnAccess As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\Data\GI.mdb"

    Public savingRate As Integer = 10
    Public iTimecount As Integer
    Public DisplayAmpXY As Boolean = False
    ''' <summary>
    ''' Evaluated once, after savingRate: 60 * 10 = 600 points. Assigning savingRate later leaves
    ''' this at 600 unless it is recomputed.
    ''' </summary>
    Public DisplayDatalength As Integer = 60 * savingRate

    Public StartDisplayWave As Boolean = False
    ''' <summary>
    ''' This is not a Const, so the array bounds below that use it are evaluated at run time. They
    ''' get 8 only because this line comes earlier, which gives bounds 0 to 7; declared above it,
    ''' MaxChannels - 1 would be -1 and the arrays would be empty.
    ''' </summary>
    Public MaxChannels As Integer = 8
    Public CurrentRunChannels As Integer = 4
    ''' <summary>
    ''' Holds eight entries, one per slot of MaxChannels. Unlike the arrays beside it, this length
    ''' is fixed by the literal list, not by MaxChannels.
    ''' </summary>
    Public CalibrationIndex() As Single = {1, 1, 1, 1, 1, 1, 1, 1}
    Public iniCalibrationIndex(MaxChannels - 1) As Single

    Public ChannelsStatus(MaxChannels - 1) As Boolean
    Public LabelDisplayPre(MaxChannels - 1) As System.Windows.Forms.Label
    Public LabelChannels(MaxChannels - 1) As System.Windows.Forms.Label
    Public LabelCatheter(MaxChannels - 1) As System.Windows.Forms.Label
    Public CatheterJJU(MaxChannels - 1) As Single
    Public DropCatheterValue As Single = 2.0
    Public anoDropCatheterValue As Single = 2.0

    ''' <summary>
    ''' Each buffer sized by NumPoints holds NumPoints + 1 elements, because a VB bound is the last
    ''' index. At 4,608,001 four-byte values, each of these five arrays takes about 18.4 MB, roughly
    ''' 92 MB in all, allocated when the module initializes.
    ''' </summary>
    Public SaveData(NumPoints) As Single
    Public SaveDataIndex As Integer = 0
    Public DisplayData(NumPoints) As Single
    Public DisplayDataIndex As Integer = 0
    Public CollectDataIndex As Integer = 0
    Public eventArray(NumPoints) As Integer
    Public DefaultEventArray(NumPoints) As Integer
    Public UpDownDropEvent(NumPoints) As Integer

    ''' <summary>
    ''' A bound of 50 gives 51 slots in each of these string arrays, all starting as Nothing.
    ''' </summary>
    Public strArray(50) As String
    Public strArrayDefaultSaving(50) As String

    Public CustomerIconArray(50) As String

    Public DisplayMode As Boolean = True
    Public DisplayPix As Single = 2

    Public CurrentDataSite As Integer
    Public CurrentMouseLocation As Point

    Public ScaleX As Single
    Public ScaleY As Single

    Public ValueX As Integer
    Public ValueY As Integer
    Public MinValueY As Integer
    Public DisplayWaveWidth As Integer
    Public DisplayWaveHeight As Integer

    ''' <summary>
    ''' The upper bound of the sample buffers above. Because this is a Const, its value is copied
    ''' into any calling assembly at compile time.
    ''' </summary>
    Public Const NumPoints As Integer = 4608000
    Public BaseChannelsValue(MaxChannels - 1) As Integer
    Public WaveColor(7) As Pen

    Public strCustomerInfo As String
    Public tmpCalibrationIndex As Integer = 0

    Public dataSaving As Boolean = False
    Public OperationType As Integer = 0

    Public Const PressureZero As Integer = 16252
    Public Const penWidth As Integer = 2

    Public tmpCalibrationArray() As Integer
    Public catheterLength As Single
    Public bCatheterStatus As Boolean = False
    Public CurrentPressure As Integer = 0
    Public CurrentProgrameName As String = ""

    Public CloseWaterByte As Integer
    Public OpenWaterByte As Integer

    Public pAveLow As Single
    Public aveLow As Single
    Public pAveHigh As Single
    Public aveHigh As Single

    ''' <summary>
    ''' Arrays declared with MaxChannels as the bound have nine slots (0 to 8). Those declared with
    ''' MaxChannels - 1 or 7 have eight, so a loop over channels cannot assume both kinds have the
    ''' same length.
    ''' </summary>
    Public iniAverageLow(MaxChannels) As Single
    Public AverageLow(7) As Single
    Public pAverageLow(MaxChannels) As Single
    Public AverageHigh(MaxChannels) As Single
    Public pAverageHigh(MaxChannels) As Single
    Public TagChannelArray(MaxChannels) As String

    Public calibrationParaIndex As Single = 36.8
    Public Const sensitivityIndex As Single = 200

    Public bCalibration As Boolean = False
    Public iCalibrationPoint As Integer = 0
    ''' <summary>
    ''' Each field holds one reader or writer at a time. Assigning a new stream replaces the
    ''' reference without closing the previous one.
    ''' </summary>
    Public _fileReader As BinaryReader
    Public _fileWriter As BinaryWriter
    Public fileLength As Integer
    Public strPatientID As String
    Public pub_AnalysisData As String
    Public gRight As Graphics
    Public _graphics As Graphics
    Public LinkDeviceOK As Boolean
    Public m_CatheterStyle As String
    Public strHospitalID As String
    Public strPatientNumber As String
    Public strtmpPatientNumber As String
    Public strPatientName As String
    Public iCustomerIconNum As Integer = 0
    Public iCustomerIconNumDefault As Integer = 0
    Public strGender As String
    Public iGender As Integer = 0
    Public strAge As String
    Public strAddress As String
    Public strPhone As String
    Public strCatheterName As String
    Public strCatheterType As String
    Public strDoctorName As String
    Public strOperateName As String
    Public strOperatePhone As String
    Public primarySymptom As Integer = 0
    Public CatheterLocationArray(MaxChannels) As Single
    Public CatheterSensorSetupArray(MaxChannels) As Integer
    Public LinkDeviceMDCONOK As Boolean = False
    Public strStudyID As String
    Public strKeShiName As String
    Public strMainSymptom As String = ""
    Public vBioPath As String
    Public strCatheterInformation As String = ""
    Public rptFilename As String = "eso"
    Public strRemark As String

    Public RealTimeTankPressure As Single
    Public RealTimePumpPressure As Single
    Public WaterBallStatus(7) As Boolean

    Public bCatheterTrain As Boolean = True
    Public GetCatheterStatus(7) As Boolean

    Public BioCatheter(7) As Integer
    Public BioCatheterChild() As Integer
    Public BfrmHardwareControl As Boolean = False
    Public firstSensationVolume As Integer
    Public urgeDefecationVolume As Integer
    Public DistressVolume As Integer
    Public maximumToleranceVolume As Integer
    Public sensationVolume As Integer
    Public gSphincterLength As Single = 0
    Public gOSphincterNum As Integer = 100
    Public GetFolderPath As String
    Public strEventlog As String
    Public biofeedbackAdjust As Boolean = False
    Public iOperationType As Integer = 1
    Public iAddOperationType As Integer = 0
    Public strDataExperotPath As String

    Public CalibrationSuccess As Boolean = False

    Public SplitWidth1 As Integer
    Public SplitWidth2 As Integer

    ''' <summary>
    ''' Creates eleven entries (bound 10), each holding the default Color, which is Color.Empty,
    ''' until assigned.
    ''' </summary>
    Public WaveClr() As System.Drawing.Color = New System.Drawing.Color(10) {}
    Public Kd_Clr As System.Drawing.Color = Drawing.Color.White

    Public EsoKeys(5) As String
    Public AnoKeys(12) As String

    Public VersionNumber As Integer = 300

    ''' <summary>
    ''' This is a value type, so copying BioProject_Flow into a local copies every field, and
    ''' changes made to the copy do not reach the module field.
    ''' </summary>
    Public Structure BioProjectFlow
        Public Train_fu As Boolean
        Public Train_k As Boolean
        Public Train_Strain As Boolean
        Public fu_count As Integer
        Public k_count As Integer
        Public Train_count As Integer

    End Structure
    Public BioProject_Flow As BioProjectFlow

    Public SetRAIR_value As Single
    Public GetRAIR_value As Single
    Public CurrentSession_Volume As Integer


    ''' <summary>
    ''' Its array fields start as Nothing and must be allocated before indexing. Copying the
    ''' structure copies only the array references, so a copy and EsoProject_Flow share element
    ''' data.
    ''' </summary>
    Public Structure EsoProjectFlow
        Public bLES As Boolean
        Public LES_type As Integer
        Public LES_wetNum() As Integer
        Public LES_channels() As Boolean
        Public LES_OnlyNum() As Integer
        Public LES_Onlychannels() As Boolean
        Public bMano As Boolean
        Public Mano_wetNum As Integer
        Public bUES As Boolean
        Public UES_type As Integer
        Public UES_wetNum() As Integer
        Public UES_channels() As Boolean
    End Structure
    Public EsoProject_Flow As EsoProjectFlow

    Public channelBack As Color
    Public channelLine As Color
    Public channel20line As Color
    ''' <summary>
    ''' These ManometryG values live directly in the module, so an assignment such as
    ''' channelNumber.fColor updates the shared value in place. Each fFont starts as Nothing until
    ''' set.
    ''' </summary>
    Public channelNumber As ManometryG
    Public channelDynamic As ManometryG
    Public channelCatheter As ManometryG
    Public channelTime As ManometryG
    Public channelMarkNum As ManometryG

    Public channelTimeK As ManometryG

    ''' <summary>
    ''' Pairs the font and colour used for one kind of chart text. Both fields are unset until code
    ''' assigns them.
    ''' </summary>
    Public Structure ManometryG
        Public fFont As Font
        Public fColor As Color
    End Structure

    Public CartoonIDString As String
    Public PatientList() As String
    Public Bio_StudyID As String

    Public LockPUMP() As Byte

    Public datacheck As Boolean

    Public databasefullpath As String
    Public CaljiaoNumber1 As String
    Public CaljiaoNumber2 As String

    Public sParamsPath As String
    ''' <summary>
    ''' BParameter nests RangeLimit values, so BParameter.Rp.fmax can be set directly on the module
    ''' field. Its numbers start at 0 and its strings at Nothing.
    ''' </summary>
    Public BParameter As BioParameter
    Public Structure BioParameter
        Public iniRp As Integer
        Public iniSp As Integer
        Public iniTrainTime As Integer
        Public Rp As RangeLimit
        Public Sp As RangeLimit
        Public iTrainTime As RangeLimit
        Public iTrainCount As Integer
        Public iRelaxTime As Integer
        Public fmidRelaxTime As Single
        ''' <summary>
        ''' This field is separate from the module-level CartoonIDString, so setting one does not
        ''' change the other.
        ''' </summary>
        Public CartoonIDString As String
        Public bPType As Boolean
        Public iOperationType As Integer
    End Structure

    Public Structure RangeLimit
        Public fmax As Integer
        Public fmin As Integer
    End Structure

    Public iBatteryPower As Integer

    Public lMEDGTGetdataLength As Integer

    ''' <summary>
    ''' TValues, BValues and KValues start as Nothing, and their lengths are not tied to MaxChannels
    ''' here. As with EsoProjectFlow, a copy of m_SolidCP shares these arrays with the original.
    ''' </summary>
    Public Structure SolidCatheterPara
        Public TValues() As Single
        Public BValues() As Single
        Public KValues() As Single
        Public fTbaseline As Single
        Public kT As Single
        Public bStatus As Boolean
        Public fRealtimeT As Single
        Public m_Conamp As Double
    End Structure

    Public m_SolidCP As SolidCatheterPara
    ''' <summary>
    ''' These string Consts are copied into callers at compile time, like NumPoints.
    ''' </summary>
    Public Const DeviceDescription08 As String = "USB <-> Serial"
    Public Const DeviceDescription24 As String = "GAP-24A"
    Public Const DeviceDescriptionMEDGT As String = "MEDGT"
    Public Const DeviceDescriptionDMG08 As String = "USB MDG-08A"

    Public Const DeviceDescriptionCON As String = "MDCON"

    Public bOtherSystem As Boolean = False
    Public iAlgorithmVersion As Integer
    Public szAlgorithmHospital As String
    Public Const HARDWAREAMPLIFY As Double = 0.103359   '硬件放大倍数
    Public Const KT As Double = 0.001711   '硬件温度系数
    Public Const fSTANDARDTEMPERATURE As Double = 21.0   '标定时的温度
    Public bBioNoChange As Boolean = False
    Public bBioVirtual As Boolean = False

    Public STR_ReportTitle() As String = {"", "", "", ""}
    Public bBioMulSave As Boolean = False
    Public bESOUESAnalysis As Boolean = False
    Public bTrainMode As Boolean = False
    Public MusicName As String = ""
    Public LowPressure As Integer = 0
    Public HighPressure As Integer = 0
    Public hardnum As Integer = 0
    Public hardstr As String = ""
    Public bSolidLindDeviceOk As Boolean = False
    Public iSolidAccessCount As Integer = 0
    ''' <summary>
    ''' Holds 7,560,001 Integer slots, about 30.2 MB, allocated at module initialization alongside
    ''' the other large buffers.
    ''' </summary>
    Public bioFeedbackData(7560000) As Integer
    Public bioFeedbackDataIndex As Long = 0
    Public data_index As Long = 0
    Public hard_water As String = ""

    Public iVersion As Integer = 1
    Public bBlueToothStatu As Boolean = False
    Public m_RunModuleName As String = ""
    Public m_ProtecolDataLength As Integer = 24
    Public bPerformancetest As Boolean = False

    ''' <summary>
    ''' The bounds give three Daohang entries, eight BioProject entries and eight colours, each
    ''' starting with zero, False or default field values.
    ''' </summary>
    Public ANO_Daohang(2) As Daohang
    Public Bio_Project(7) As BioProject
    Public channelClr(7) As Color
    Public pen_size As Integer = 2

    Public ServerSQL_STRING As String = ""
    Public bLinkServer_SQL As Boolean = False
    Public bAwllow As Integer = 0
    ''' <summary>
    ''' Eight flags, one per channel, all starting False.
    ''' </summary>
    Public bAS(MaxChannels - 1) As Boolean
    Public loginParam As LoginParams
    ''' <summary>
    ''' A bound of 22 gives 23 report-parameter entries, whose string fields start as Nothing.
    ''' </summary>
    Public AnoRptPara(22) As AnoRptParameter

    Public Structure LoginParams
        Public userName As String
        Public passWord As String
        Public phoneNumber As String
        Public remember As Boolean
    End Structure

    Public Structure AnoRptParameter
        Public ColNumber As Integer
        Public ColName As String
        Public ColMaxValue As String
        Public ColMinValue As String
        Public bflag As Boolean
        Public iType As Integer
    End Structure

    Public Structure Daohang
        Public TrainStrain As Boolean
        Public TrainSquezze As Boolean
        Public TrainRAIR As Boolean
        Public TrainSession As Boolean
        Public Train_StrainCount As Integer
        Public Train_SquezzeCount As Integer
        Public Train_RelaxTime As Integer
    End Structure

    Public Structure BioProject
        Public fu_Max As Integer
        Public fu_Min As Integer
        Public k_Max As Integer
        Public k_Min As Integer
        Public Time_Max As Integer
        Public Time_Min As Integer
        Public Trains_Total As Integer
        Public Time_Relax As Integer
        Public Time_Pause As Integer
    End Structure
    ''' <summary>
    ''' Both functions are resolved from the named native DLL on first call, with strings marshaled
    ''' as ANSI. If the DLL cannot be loaded, the call throws DllNotFoundException instead of
    ''' returning False.
    ''' </summary>
    Public Declare Function SoftRegistry Lib "SolmenoSoftRegeditDll.dll" (ByVal regCode As String) As Boolean
    Public Declare Function DispfrmRegedit Lib "SolmenoSoftRegeditDll.dll" () As Boolean

End Module
