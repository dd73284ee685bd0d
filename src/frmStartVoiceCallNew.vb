' Declares the form's controls and a few working fields: numbered PBSignal picture boxes, several
' families of numbered labels, cmbvol combo boxes, cmdstop buttons, two timers, log text boxes on
' tab pages, and clear, start-all and stop-all buttons, followed by a serial port and four string
' fields. Every control is declared Friend WithEvents, so any Sub in the class whose Handles
' clause names one of these fields is bound to that control's events, and assigning a new instance
' to the field moves the binding to the new instance. The DesignerGenerated attribute marks the
' class as maintained by the Windows Forms designer, which regenerates these declarations when the
' layout is edited. Importing the types HttpUtility and Color, not just namespaces, lets their
' shared members, such as named colours, be used without a type prefix.
Imports System.IO.Ports
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization
Imports System.Web.HttpUtility
Imports System.ComponentModel
Imports System.Drawing.Color
Imports System.Runtime.InteropServices
Imports System.Threading
Imports NAudio.Wave
Imports Newtonsoft.Json
Imports System.Net.Mail


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStartVoiceCallNew
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are declared in no numeric order, for example 13, 12, 20, 19. Code should not
    ''' rely on field order to reach a numbered control; the suffix in the name is the only shown
    ''' link between, say, PBSignal29 and lblmobile29.
    ''' </summary>
    Friend WithEvents PBSignal13 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal12 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal20 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal19 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal17 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal18 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal21 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal25 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal24 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal26 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal30 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Unlike the controls beside it, GroupBox36 and Label371 have numbers that do not follow the
    ''' 29 suffix, so their names cannot be used to work out which numbered group they sit in.
    ''' </summary>
    Friend WithEvents GroupBox36 As System.Windows.Forms.GroupBox
    Friend WithEvents PBSignal29 As System.Windows.Forms.PictureBox
    Friend WithEvents cmbvol29 As System.Windows.Forms.ComboBox
    Friend WithEvents Label371 As System.Windows.Forms.Label
    Friend WithEvents lblduration29 As System.Windows.Forms.Label
    Friend WithEvents lblstatus29 As System.Windows.Forms.Label
    Friend WithEvents lblaudiofile29 As System.Windows.Forms.Label
    Friend WithEvents lblmobile29 As System.Windows.Forms.Label
    Friend WithEvents PBSignal27 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal23 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal28 As System.Windows.Forms.PictureBox
    Friend WithEvents PBSignal22 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handler can update these
    ''' labels directly without Invoke, but a slow Tick handler also freezes the form while it runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' The lblmob labels are a separate family from the lblmobile labels declared with each group
    ''' box, for example lblmob31 and lblmobile31, so an update to one family does not reach the
    ''' other.
    ''' </summary>
    Friend WithEvents lblmob1 As System.Windows.Forms.Label
    Friend WithEvents lblmob3 As System.Windows.Forms.Label
    Friend WithEvents lblmob2 As System.Windows.Forms.Label
    Friend WithEvents lblmob5 As System.Windows.Forms.Label
    Friend WithEvents lblmob4 As System.Windows.Forms.Label
    Friend WithEvents lblmob6 As System.Windows.Forms.Label
    Friend WithEvents lblmob10 As System.Windows.Forms.Label
    Friend WithEvents lblmob9 As System.Windows.Forms.Label
    Friend WithEvents lblmob7 As System.Windows.Forms.Label
    Friend WithEvents lblmob8 As System.Windows.Forms.Label
    Friend WithEvents lblmob11 As System.Windows.Forms.Label
    Friend WithEvents lblmob15 As System.Windows.Forms.Label
    Friend WithEvents lblmob14 As System.Windows.Forms.Label
    Friend WithEvents lblmob16 As System.Windows.Forms.Label
    Friend WithEvents lblmob20 As System.Windows.Forms.Label
    Friend WithEvents lblmob19 As System.Windows.Forms.Label
    Friend WithEvents lblmob17 As System.Windows.Forms.Label
    Friend WithEvents lblmob13 As System.Windows.Forms.Label
    Friend WithEvents lblmob18 As System.Windows.Forms.Label
    Friend WithEvents lblmob12 As System.Windows.Forms.Label
    Friend WithEvents lblmob21 As System.Windows.Forms.Label
    Friend WithEvents lblmob25 As System.Windows.Forms.Label
    Friend WithEvents lblmob24 As System.Windows.Forms.Label
    Friend WithEvents lblmob26 As System.Windows.Forms.Label
    Friend WithEvents lblmob30 As System.Windows.Forms.Label
    Friend WithEvents lblmob29 As System.Windows.Forms.Label
    Friend WithEvents lblmob27 As System.Windows.Forms.Label
    Friend WithEvents lblmob23 As System.Windows.Forms.Label
    Friend WithEvents lblmob28 As System.Windows.Forms.Label
    Friend WithEvents lblmob22 As System.Windows.Forms.Label
    Friend WithEvents TabPage24 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The 4 suffix on these buttons and on TabControl4 is not the per-slot number used by the
    ''' lblmob or cmdstop controls.
    ''' </summary>
    Friend WithEvents cmdclear4 As System.Windows.Forms.Button
    Friend WithEvents cmdstopall4 As System.Windows.Forms.Button
    Friend WithEvents cmdstartall4 As System.Windows.Forms.Button
    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage25 As System.Windows.Forms.TabPage
    Friend WithEvents txtlog31 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage26 As System.Windows.Forms.TabPage
    Friend WithEvents txtlog32 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents lblmob31 As System.Windows.Forms.Label
    Friend WithEvents PBSignal31 As System.Windows.Forms.PictureBox
    Friend WithEvents cmbvol31 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblduration31 As System.Windows.Forms.Label
    Friend WithEvents lblstatus31 As System.Windows.Forms.Label
    Friend WithEvents lblaudiofile31 As System.Windows.Forms.Label
    Friend WithEvents lblmobile31 As System.Windows.Forms.Label
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents lblmob32 As System.Windows.Forms.Label
    Friend WithEvents PBSignal32 As System.Windows.Forms.PictureBox
    Friend WithEvents cmbvol32 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblduration32 As System.Windows.Forms.Label
    Friend WithEvents lblstatus32 As System.Windows.Forms.Label
    Friend WithEvents lblaudiofile32 As System.Windows.Forms.Label
    Friend WithEvents lblmobile32 As System.Windows.Forms.Label
    ''' <summary>
    ''' As with the other numbered controls, the cmdstop declarations skip around, for example 1, 5,
    ''' 4, 6, so the suffix in each name is what ties a button to its number.
    ''' </summary>
    Friend WithEvents cmdstop1 As System.Windows.Forms.Button
    Friend WithEvents cmdstop5 As System.Windows.Forms.Button
    Friend WithEvents cmdstop4 As System.Windows.Forms.Button
    Friend WithEvents cmdstop6 As System.Windows.Forms.Button
    Friend WithEvents cmdstop10 As System.Windows.Forms.Button
    Friend WithEvents cmdstop9 As System.Windows.Forms.Button
    Friend WithEvents cmdstop7 As System.Windows.Forms.Button
    Friend WithEvents cmdstop3 As System.Windows.Forms.Button
    Friend WithEvents cmdstop8 As System.Windows.Forms.Button
    Friend WithEvents cmdstop2 As System.Windows.Forms.Button
    Friend WithEvents cmdstop11 As System.Windows.Forms.Button
    Friend WithEvents cmdstop15 As System.Windows.Forms.Button
    Friend WithEvents cmdstop14 As System.Windows.Forms.Button
    Friend WithEvents cmdstop16 As System.Windows.Forms.Button
    Friend WithEvents cmdstop20 As System.Windows.Forms.Button
    Friend WithEvents cmdstop19 As System.Windows.Forms.Button
    Friend WithEvents cmdstop17 As System.Windows.Forms.Button
    Friend WithEvents cmdstop13 As System.Windows.Forms.Button
    Friend WithEvents cmdstop18 As System.Windows.Forms.Button
    Friend WithEvents cmdstop12 As System.Windows.Forms.Button
    Friend WithEvents cmdstop21 As System.Windows.Forms.Button
    Friend WithEvents cmdstop23 As System.Windows.Forms.Button
    Friend WithEvents cmdstop22 As System.Windows.Forms.Button
    ''' <summary>
    ''' Timer2 is a second UI-thread timer. Its Tick runs on the same thread as Timer1's and as the
    ''' form's own events, so the two handlers never overlap.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents TabPage27 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' txthttplog sits on TabPage27 alongside cmdclrsipmedia and cmdclrsiplog, whose names mention
    ''' SIP rather than HTTP.
    ''' </summary>
    Friend WithEvents txthttplog As System.Windows.Forms.TextBox
    Friend WithEvents cmdclrsipmedia As System.Windows.Forms.Button
    Friend WithEvents cmdclrsiplog As System.Windows.Forms.Button

    ''' <summary>
    ''' Plain Dim at class level makes these fields Private. comSerial lacks WithEvents, so its
    ''' DataReceived event must be attached with AddHandler. That event is raised on a thread-pool
    ''' thread, so any control update from it has to go through Invoke.
    ''' </summary>
    Dim comSerial As SerialPort
    ''' <summary>
    ''' String fields start as Nothing until assigned. Calling a member such as Length on one before
    ''' then throws NullReferenceException, while VB's &amp; operator and = comparison treat Nothing
    ''' as an empty string.
    ''' </summary>
    Dim str As String
    Dim s1 As String
    Dim atccommand As String
    Dim IMEINO As String
End Class
