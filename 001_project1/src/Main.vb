Imports System.Drawing.Printing
Imports System.Management
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Runtime.CompilerServices
Imports Ctl3d

Partial Public Class Main
  Inherits System.Windows.Forms.Form
  ''' <summary>
  ''' Main is a partial Form class. Fields declared in this part are shared with every other part of
  ''' Main, so a name added here must not repeat one already declared in another part.
  ''' </summary>
  Private oResize As Brarevia.NetResize

  'PUBLIC VARIABLE SECTION
  Private isConnected As Boolean  'determines if the system is connected.
  ''' <summary>
  ''' 5242880 bytes is 5 × 1024 × 1024, so the limit is 5 MiB. It is a Long, so it compares with
  ''' FileInfo.Length, also a Long, without any conversion.
  ''' </summary>
  Private Const MaxLoggingFileSize As Long = 5242880
    ''' <summary>
    ''' The trailing backslash lets a file name be appended by plain concatenation, giving
    ''' C:\Messages\ followed by the name. Because this is a Const, its value is compiled into any
    ''' other assembly that reads it, and that assembly keeps the old path until it is rebuilt.
    ''' </summary>
    Public Const SavePath = "C:\Messages\"
  ''' <summary>
  ''' m_SavePath and m_LogPath start as Nothing. Path.Combine throws ArgumentNullException if either
  ''' one is passed before it has been assigned.
  ''' </summary>
  Private m_SavePath As String
  Private m_LogPath As String

  #Region "File Data Variable"
  #End Region

  #Region "flagVariables"
  'Used in the FunctPosition Verbose code to set the index of the relay.
  Public FunctPosition As Integer  'flag to set the relay list box FunctPostion
  ''' <summary>
  ''' These flags and counters are Public fields rather than properties. Any code in the application
  ''' can change them, and no validation or change notification runs when it does. Every Integer
  ''' here starts at 0 when the form is created.
  ''' </summary>
  Public lbFlag As Integer         'flag to set the lightbar list box indexing.
  Public ilsFFlag As Integer       'flag to set the Front ILS index
  Public ilsRLFlag As Integer      'flag to set the Rear Lower ILS index
  Public ilsRUFlag As Integer      'flag to set the Rear Upper ILS index
  Public specFFlag As Integer      'flag to set the spectraLux Front ILS index
  Public specRFlag As Integer      'flag to set the SpectraLux Rear ILS index
  Public ilsFInterFlag, ilsfInterPosition As Integer    'flag and position of the Front ILS intersection
  Public ilsRLInterFlag, ilsRLInterPosition As Integer  'flag and position of the Rear Lower ILS intersection
  Public ilsRUInterFlag, ilsRUInterPosition As Integer  'flag and position of the Rear Upper ILS intersection
  Public specFInterFlag, specFInterPosition As Integer  'flag and position of the SpectraLux Front intersection
  Public specRInterFlag, specRInterPosition As Integer  'flag and position of the SpectraLux Rear intersection
  'Global use to set the index of the SLFU1 and SLRU1 functions attached to the IN3 
  Public position As Integer              'position for each of the functions
  Public ilsfPosition As Integer          'position for each of the front ILS functions
  Public ilsRLPosition As Integer         'position for each of the rear lower ILS functions
  Public ilsRUPosition As Integer         'position for each of the rear upper ILS functions
  Public specFPosition As Integer         'position for each of the SpectraLux rear ILS functions
  Public specRPosition As Integer         'position for each of the SpectraLux rear ILS functions
  Public pidData As Integer               'parent id data
  Public grandchildrenLeft As Integer     'Grandchildren still to search under the current child (SearchTree)
  Public grandchildCount As Integer       'Child count of the current child, the bound of the inner loops
  Public relayPIDFlag As Integer          'Relay MIDI flag to assign
  Public relayChildArray As Integer       'Relay data flag of the byte array
  Public relayFuncFlag As Integer         'Relay Function data flag position
  Public extRelayFuncFlag As Integer      'external relay function flag
  Public relayPIDFunc As Integer          'external relay pid data
  Public sirenStepFlag As Integer
  Public sigStepFlag1 As Integer
  Public sigStepFlag2 As Integer
  Public sigStepFlag3 As Integer
  Public sigStepFlag4 As Integer
  Public relayDataFlag As Integer
  Public closeTestTCP As Integer 'flag to close the Test TCP IP connection.
  Public screenWidth As Integer
  ''' <summary>
  ''' ipPollTimer, like connectTimer, is an Integer and not a Timer. It raises no Tick event of its
  ''' own, so it changes only where code assigns it.
  ''' </summary>
  Public ipPollTimer As Integer
  Public CBButton_Control As Integer
  Public maxParentNode As Integer
  Public CBControl_Head As Integer
  Public mcontrolHDTypeData As Integer
    Public CBLightbar As Integer 'checks the lightbar configuration group boxes. Used to set the node.
    Public CBSignalMaster As Integer 'checks the lightbar configuration group boxes. Used to set the node.
    Public CBSiren As Integer 'checks the lightbar configuration group boxes. Used to set the node.
    Public CBRelay As Integer 'checks the lightbar configuration group boxes. Used to set the node.
    Public CBExternal_Relay As Integer 'checks the lightbar configuration group boxes. Used to set the node.
    Public CBILS_System As Integer 'checks the lightbar configuration group boxes. Used to set the node.
    Public CBSpectraLux As Integer
    Public connectTimer As Integer 'timer to control the connection of the Control Software program.
    Public ILSParentPos As Integer 'counter for the parent position for the front ILS functions
    Public frontILSPos As Integer 'counter for the front ILS function called in symantec keys. used to send symantik values down to the control.
    Public rLowerILSPos As Integer 'counter for the rear lower ILS function called in symantec keys. used to send symantik values down to the control.
  Private count As Integer ' uset for the IN3 counters.
  Public childData As String
  Public parentData As String
  Public siren1ChildData As String 'siren number 1 child data for the siren priority
  Public siren2ChildData As String
  Public siren3ChildData As String
  Public sig1ChildData As String 'SS4MK2 signal 
  Public sig2ChildData As String
  Public connectionControlHDType As String
  Public btnName As String
  Public relayState As String
  Public sig3ChildData As String
  Public sig4ChildData As String
  Public message As String  'used for typing the diagnostic message.
  Public tcpData As String
  Public findString As String 'search string
  Public fileName As String
  Public ipHost As String
  Public displayName As String 'variable that hold the name of the control head.
  Public chRevision As String
  Public responseData As String 'response data from the LCRO
  Public chString As String 'single bit string value
  Public ILSParent As String
  Public controlHeadType As String 'store the control head type
  Public defaultLBarType As String 'stores the default lightbar type to be loaded with the software.
  Public LightBarType As String
  Public ILSType As String
  Public LBTemp As String
  Public SMchildData As String
  Public SMParent As String
  Public instance As TreeNode
  ''' <summary>
  ''' instance and node start as Nothing. A node kept in either field stays referenced even after it
  ''' is removed from its TreeView.
  ''' </summary>
  Public node As TreeNode
  'used to calculate the checksum in the action cases in the SerialPort_DataReceived event
  Public controlData As Byte ' used to calculate the checksum in the action cases in the SerialPort_DataReceived event
  ''' <summary>
  ''' controlData and controlCkSum are Byte, so Byte arithmetic raises an OverflowException once a
  ''' running sum passes 255, unless integer overflow checks are turned off for the project. For
  ''' example, 200 + 100 does not wrap on its own. A checksum kept here has to be reduced to its low
  ''' eight bits on a wider value before it is stored: 300 And &amp;HFF gives 44.
  ''' </summary>
  Public controlCkSum As Byte 'used to calculate the checksum 
  Public smIndex As Integer

  ''' <summary>
  ''' funcPosition is a separate field from FunctPosition above, even though the names differ by one
  ''' letter. Visual Basic ignores case but not spelling, so setting one never changes the other.
  ''' </summary>
  Public funcPosition As Integer  'flag used to rest the relay index to zero during the SL and RLU relay lists.
  Public ilsfPrePosition As Integer 'flag used to reset the exlusive ifs front lightbar index to zero during the SL and RLU lightbar lists.
  Public ilsRLPrePosition As Integer 'flag used to reset the exlusive rear lower ils lightbar index to zero during the SL and RLU lightbar lists.
  Public ilsRUPrePosition As Integer 'flag used to reset the exlusive rear Upper ils lightbar index to zero during the SL and RLU lightbar lists.
  Public specFPrePosition As Integer 'flag used to reset the exlusive Spectraluxts front lightbar index to zero during the SL and RLU lightbar lists.
  Public specRPrePosition As Integer 'flag used to reset the exclusive Spectralux rear lightbar index to zero during the SL and RLU lightbar lists.

  ''' <summary>
  ''' Worked example of the rule in the existing comment: a functionQty of 6 gives a slider step of
  ''' 2, and a functionQty of 7 gives a step of 1.
  ''' </summary>
  Public functionQty As Integer 'Function qty variable: used to control the slider control. If this number is even the increment of the slider control is 2 if the number is odd the increment of the slider control is 1.
  Public RelayPos As Integer
  Public parentNode As Integer
  Public timerPop As Integer
  Public ProgressTimer As Integer
  Public sigStepPosition1 As Integer
  Public sigStepPosition2 As Integer
  Public sigStepPosition3 As Integer
  Public sigStepPosition4 As Integer
  Public LCROStepPosition1 As Integer
  Public LCROStepPosition2 As Integer
  Public LCROStepPosition3 As Integer
  Public LCROStepPosition4 As Integer
  #End Region

  #Region "Control Head Resolution Variables"
  ''' <summary>
  ''' Both resolution values start at 0. Any division by them, or any scaling by their ratio, needs
  ''' them to be set to nonzero values first.
  ''' </summary>
  Public nResX As Integer
  Public nResY As Integer
  #End Region

  #Region "Exclusive Function Variables"
  Public preSwitchFlag As Integer 'store the preSwitchFlag
  Public testStepBtn As Integer 'button step counters
  Public testStepBtnSig As Integer 'button step counters
  Public overLoadBTN As Boolean 'overload test button.
  Public Sig1Flag As Boolean 'sirenSignalMasterFlag1
  Public Sig2Flag As Boolean
  Public Sig3Flag As Boolean
  Public Sig4Flag As Boolean
  Public showPop As Boolean
  Public escFlag As Boolean
  Public sendFlag As Boolean
  Public openFlag As Boolean
  Public configChange As Boolean 'changes state when the configuration changes from loaded file vs. default settings
  Public errorFlag As Boolean
  Public ctrlHDVerSSP3000Flag As Boolean
  Public ctrlHDVerPA300CNFlag As Boolean
  #End Region

  #Region "Exclusive Function Variables"
  Public exclusiveUUHiLow As Boolean
  Public exclusiveUHiLow As Boolean
  Public exclusiveWail As Boolean
  Public exclusiveYelp As Boolean
  Public exclusivePriority As Boolean
  Public exclusiveHiLow As Boolean
  Public exclusiveMan As Boolean
  Public exclusiveAirHorn As Boolean
  Public exclusiveWailCD As Boolean
  Public exclusiveYelpCD As Boolean
  Public exclusiveRadio As Boolean
  Public exclusivePA As Boolean
  Public exclusiveStandBy As Boolean
  Public exclusiveBrake As Boolean
  Public exclusiveCycle As Boolean
  Public exclusiveHetro As Boolean
  Public exclusiveFut As Boolean
  Public SearchSet As Boolean
  #End Region

  #Region "Flag Variables"
  Public startupFlag As Boolean 'changes state when the configuration changes from loaded file vs. default settings
  Public relayFlag As Boolean 'controls the relayHiLow checked list box index
  Public phaseFlag As Boolean 'Phase flag variable
  Public activeFlag As Boolean 'Active HiLow flag variable
  Public offStateFlag As Boolean
  Public LBHRelayFlag As Boolean
  Public LBHLRelayFlag As Boolean
  Public RelayHiLowEnable As Boolean
  Public MinimizeFlag As Boolean
  Public saveFlag As Boolean
  Public msgResponseFlag As Boolean
  Public VersionOneFlag As Boolean
  Public VersionOneCHFlag As Boolean
  Public ctrlHDVerSSP2000Flag As Boolean
  Public optionsSecurityTimer As Boolean
  #End Region
  ''' <summary>
  ''' delta and m_Location are structures. They start at zero width and height and at point (0,0),
  ''' they are never Nothing, and assigning either one to another variable copies the value.
  ''' Changing the copy leaves these fields unchanged.
  ''' </summary>
  Private delta As Size
  Dim m_Location As Point
    ''' <summary>
    ''' Assigning a different control to any WithEvents field below moves that field's
    ''' Handles-clause handlers to the new control and detaches them from the old one. A control
    ''' that is only added to a Controls collection, without being assigned to its field, raises no
    ''' handled events.
    ''' </summary>
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabCtrlPanel As System.Windows.Forms.Panel
    Friend WithEvents btnEsc As Ctl3d.Ctl3dPushButton
    Friend WithEvents gbButtonConfig As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCfgView As System.Windows.Forms.TreeView
    Friend WithEvents cmbTimer As System.Windows.Forms.ComboBox
    Friend WithEvents rbSecurityTimer As System.Windows.Forms.RadioButton
    Friend WithEvents rbTimer As System.Windows.Forms.RadioButton
    Friend WithEvents rbPushOffOn As System.Windows.Forms.RadioButton
    Friend WithEvents rbMomentary As System.Windows.Forms.RadioButton
    Friend WithEvents TabLightBar As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemOptionToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommunicationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRelay1 As valdeRo.valdeRo
    Friend WithEvents btnRelay2 As valdeRo.valdeRo
    Friend WithEvents btnRelay3 As valdeRo.valdeRo
    Friend WithEvents btnRelay4 As valdeRo.valdeRo
    Friend WithEvents btnRelay5 As valdeRo.valdeRo
    Friend WithEvents btnSlideSW3 As valdeRo.valdeRo
    Friend WithEvents plMain As System.Windows.Forms.Panel
    Friend WithEvents btnSignalMaster As valdeRo.valdeRo
    Friend WithEvents btnRelay8 As valdeRo.valdeRo
    Friend WithEvents btnRelay9 As valdeRo.valdeRo
    Friend WithEvents btnRelay7 As valdeRo.valdeRo
    Friend WithEvents btnRelay10 As valdeRo.valdeRo
    Friend WithEvents btnWarn As valdeRo.valdeRo
    Friend WithEvents btnRelay11 As valdeRo.valdeRo
    Friend WithEvents btnRelay12 As valdeRo.valdeRo
    Friend WithEvents btnRelay13 As valdeRo.valdeRo
    Friend WithEvents btnSlideSW2 As valdeRo.valdeRo
    Friend WithEvents btnSlideSW1 As valdeRo.valdeRo
    Friend WithEvents cbSpecFSMSceneRight As System.Windows.Forms.CheckBox
    Friend WithEvents cbSpecFSMSceneLeft As System.Windows.Forms.CheckBox
    Friend WithEvents cbSpecFSMSceneLight As System.Windows.Forms.CheckBox
    Friend WithEvents cbSpecFSMCruiseLight As System.Windows.Forms.CheckBox
    Friend WithEvents cbSpecFSMSteadyBurn As System.Windows.Forms.CheckBox
    Friend WithEvents cbSpecFSMFLCutoff As System.Windows.Forms.CheckBox
    Friend WithEvents cbSpecFSMDimming As System.Windows.Forms.CheckBox
    Friend WithEvents cbSpecFSMFlashTD As System.Windows.Forms.CheckBox
    Friend WithEvents cbSpecFSMTakedown As System.Windows.Forms.CheckBox
    Friend WithEvents lblSpecFSMIntersection As System.Windows.Forms.Label
    Friend WithEvents lblSpecFSMPattern As System.Windows.Forms.Label
    Friend WithEvents cmbSpecFSMPattern As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSpecFSMIntersection As System.Windows.Forms.ComboBox
    Friend WithEvents cbspecFSM As System.Windows.Forms.CheckBox
    Friend WithEvents gbSpecSMRear As System.Windows.Forms.GroupBox
    Friend WithEvents cbSpecRSMWorkLight As System.Windows.Forms.CheckBox
    Friend WithEvents lblSpecRSMIntersection As System.Windows.Forms.Label
    Friend WithEvents lblSpecRSMPattern As System.Windows.Forms.Label
    Friend WithEvents cbSpecRSMRLCutoff As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSpecRSMIntersection As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSpecRSMPattern As System.Windows.Forms.ComboBox
    Friend WithEvents cbSpecRSMCruiseLight As System.Windows.Forms.CheckBox
    Friend WithEvents cbSpecRSMDimming As System.Windows.Forms.CheckBox
    Friend WithEvents cbspecRSM As System.Windows.Forms.CheckBox
    Friend WithEvents LoadDefaultPA300CNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAux3 As Ctl3d.Ctl3dPushButton
    Friend WithEvents btnAux2 As Ctl3d.Ctl3dPushButton
    Friend WithEvents btnAux4 As Ctl3d.Ctl3dPushButton
    Friend WithEvents btnAux1 As Ctl3d.Ctl3dPushButton
    Friend WithEvents gbSWActivate As System.Windows.Forms.GroupBox
    Friend WithEvents btnSW3 As valdeRo.valdeRo
    Friend WithEvents btnSW2 As valdeRo.valdeRo
    Friend WithEvents btnSW1 As valdeRo.valdeRo
    Friend WithEvents cb_AirHorn As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Manual As System.Windows.Forms.CheckBox
    Friend WithEvents cbLatitude As System.Windows.Forms.CheckBox
    Friend WithEvents rbIgnTimer As System.Windows.Forms.RadioButton
    Friend WithEvents lblSirenMsg As System.Windows.Forms.Label
    Friend WithEvents connToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelayErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ActiveErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents PhaseErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents OffErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblRelaySSP3000 As System.Windows.Forms.Label
    Friend WithEvents lblIgnTimer As System.Windows.Forms.Label
    Friend WithEvents cbUnitrolUltraHiLo As System.Windows.Forms.CheckBox
    Friend WithEvents cbUnitrolHiLo As System.Windows.Forms.CheckBox
    Friend WithEvents RefreshConnectionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbLatitudeII As System.Windows.Forms.CheckBox
    Friend WithEvents LoadBlankSSP3000ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Like the other Friend controls, these two can be used by other code in the same assembly
    ''' (TCPControl sets them).
    ''' </summary>
    Friend WithEvents LoadBlankPA300CNConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadBlankSSP2000ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents rbAdvanced As System.Windows.Forms.RadioButton
    Friend WithEvents rbSSP2000Inverse As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Private WithEvents gbSSP2000RelayFunct As System.Windows.Forms.GroupBox
    Friend WithEvents rbSSP2000_300FPM As System.Windows.Forms.RadioButton
    Friend WithEvents rbSSP2000_90FPM As System.Windows.Forms.RadioButton
    Friend WithEvents rbSSP2000_200FPM As System.Windows.Forms.RadioButton
    Friend WithEvents rbSSP2000_120FPM As System.Windows.Forms.RadioButton
    Friend WithEvents rbSSP2000_75FPM As System.Windows.Forms.RadioButton
    Friend WithEvents rbSSP2000SteadyOn As System.Windows.Forms.RadioButton
    Private WithEvents gp2Relay As System.Windows.Forms.GroupBox
    Private WithEvents lblSSP2000_2AOut As System.Windows.Forms.Label
    Friend WithEvents cbSSP2000LBH2Relay As System.Windows.Forms.CheckedListBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbSSP2000LBHLRelay As System.Windows.Forms.CheckedListBox
    Private WithEvents lblSSP2000HiLo As System.Windows.Forms.Label
    Friend WithEvents cbSSP2000LBHRelay As System.Windows.Forms.CheckedListBox
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents gbSSP2000OffState As System.Windows.Forms.GroupBox
    Friend WithEvents rbSSP2KOpenOff As System.Windows.Forms.RadioButton
    Private WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Private WithEvents gbSSP2000PhaseAB As System.Windows.Forms.GroupBox
    Friend WithEvents rbSSP2000PhaseB As System.Windows.Forms.RadioButton
    Friend WithEvents rbSSP2000PhaseA As System.Windows.Forms.RadioButton
    Private WithEvents gbSSP2000ActiveHiLo As System.Windows.Forms.GroupBox
    Friend WithEvents rbSSP2000ActiveLo As System.Windows.Forms.RadioButton
    Friend WithEvents rbSSP2000ActiveHi As System.Windows.Forms.RadioButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
End Class
