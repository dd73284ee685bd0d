' Refreshes a grid of 32 voice-call slots on the form from per-slot arrays on every tick of
' Timer1, and returns slots whose Voiceflag is set to their idle button state. Slot N always uses
' index N of MobNo, AFile, Status, VoiceLog, ObjPBSignal, ObjMobNo, Voiceflag and thrVoiceCall,
' and the controls whose names end in N. The handler runs in two passes. First, for every slot
' whose start button is disabled, it copies the shared values into that slot's labels, log box and
' signal picture. Second, for every slot whose Voiceflag is True, it enables start and volume,
' disables stop and clears the thread entry. Because Tick is a Windows Forms timer event, all of
' these control updates happen on the form's UI thread, and within this handler the arrays are the
' only source of call state.
Imports System.NET
Imports System.IO.Ports
Imports System.Web.HttpUtility
Imports NAudio
Imports NAudio.Wave
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Net.Mail
Imports System.Data.OleDb

Partial Public Class frmStartVoiceCallNew
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The handler polls rather than reacting to changes. Nothing in it depends on what changed
    ''' since the last tick, so every active slot is rewritten in full each time, and the display
    ''' follows the arrays with a delay of about one Timer1 interval. Slots run from 1 to 32, and
    ''' index 0 of the shared arrays is not read here.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' An exception from a statement, such as a signal image that PictureBox.Load cannot read,
        ' skips only that statement: the other lines and the Voiceflag handling below still run.
        On Error Resume Next
            ' The HTTP log is copied on every tick whatever the state of the slots. Each copy
            ' replaces the whole text of the box, so the work per tick grows with the length of
            ' HTTPLog.
            txthttplog.Text = HTTPLog

            ' A disabled start button marks the slot as active, and only then are its display
            ' controls overwritten, so an idle slot keeps whatever its labels last showed. Each of
            ' the 32 blocks in this first pass has the same shape and differs only in the index
            ' and the control suffix. The index and suffix must match, or one slot's data lands in
            ' another slot's controls.
            If Not cmdstart1.Enabled Then
                ' MobNo, AFile, Status and VoiceLog are assigned as they are, with no formatting
                ' or trimming. Setting a label or text box to a Nothing string leaves it showing
                ' empty text.
                lblmobile1.Text = MobNo(1)
                lblaudiofile1.Text = AFile(1)
                lblstatus1.Text = Status(1)
                txtlog1.Text = VoiceLog(1)
                ' Visual Basic string comparison treats a Nothing entry as equal to "". So both an
                ' unset and an empty signal path skip the load, and the picture keeps the image it
                ' last showed.
                If ObjPBSignal(1) <> "" Then
                    ' PictureBox.Load reads the path or URL synchronously on every tick, even when
                    ' the value has not changed, and the UI thread waits for it. If the load
                    ' fails, it is passed over and the mobile-number label below is still set in
                    ' the same tick.
                    PBSignal1.Load(ObjPBSignal(1))
                End If
                ' Under string comparison an empty ObjMobNo(1) also counts as equal to Nothing.
                ' Both an unset and an empty entry therefore fall to the Not Mapped text.
                If ObjMobNo(1) <> Nothing Then
                    ' Example: if ObjMobNo(1) holds "12345", lblmob1 shows "(12345)". The
                    ' parentheses are added here, not stored in the array.
                    lblmob1.Text = "(" & ObjMobNo(1) & ")"
                Else
                    lblmob1.Text = "Not Mapped"
                End If
            End If


            ' The slots are checked in ascending order within a single tick. All 32 refresh blocks
            ' finish before any Voiceflag is acted on in the second pass.
            If Not cmdstart2.Enabled Then
                lblmobile2.Text = MobNo(2)
                lblaudiofile2.Text = AFile(2)
                lblstatus2.Text = Status(2)
                txtlog2.Text = VoiceLog(2)
                If ObjPBSignal(2) <> "" Then
                    PBSignal2.Load(ObjPBSignal(2))
                End If
                If ObjMobNo(2) <> Nothing Then
                    lblmob2.Text = "(" & ObjMobNo(2) & ")"
                Else
                    lblmob2.Text = "Not Mapped"
                End If
            End If


            ' Example: with cmdstart3 disabled and Status(3) holding "Ringing", this tick sets
            ' lblstatus3 to "Ringing". Once cmdstart3 is enabled, lblstatus3 keeps its old text
            ' however Status(3) changes later.
            If Not cmdstart3.Enabled Then
                lblmobile3.Text = MobNo(3)
                lblaudiofile3.Text = AFile(3)
                lblstatus3.Text = Status(3)
                txtlog3.Text = VoiceLog(3)
                If ObjPBSignal(3) <> "" Then
                    PBSignal3.Load(ObjPBSignal(3))
                End If
                If ObjMobNo(3) <> Nothing Then
                    lblmob3.Text = "(" & ObjMobNo(3) & ")"
                Else
                    lblmob3.Text = "Not Mapped"
                End If


            End If

            If Not cmdstart4.Enabled Then
                lblmobile4.Text = MobNo(4)
                lblaudiofile4.Text = AFile(4)
                lblstatus4.Text = Status(4)
                txtlog4.Text = VoiceLog(4)
                If ObjPBSignal(4) <> "" Then
                    PBSignal4.Load(ObjPBSignal(4))
                End If
                If ObjMobNo(4) <> Nothing Then
                    lblmob4.Text = "(" & ObjMobNo(4) & ")"
                Else
                    lblmob4.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart5.Enabled Then
                lblmobile5.Text = MobNo(5)
                lblaudiofile5.Text = AFile(5)
                lblstatus5.Text = Status(5)
                txtlog5.Text = VoiceLog(5)
                If ObjPBSignal(5) <> "" Then
                    PBSignal5.Load(ObjPBSignal(5))
                End If
                If ObjMobNo(5) <> Nothing Then
                    lblmob5.Text = "(" & ObjMobNo(5) & ")"
                Else
                    lblmob5.Text = "Not Mapped"
                End If
            End If


            ' Slot 6 reads only index 6 of each array. A value written to index 6 by other code
            ' reaches these controls only on the next tick where cmdstart6 is still disabled.
            If Not cmdstart6.Enabled Then
                lblmobile6.Text = MobNo(6)
                lblaudiofile6.Text = AFile(6)
                lblstatus6.Text = Status(6)
                txtlog6.Text = VoiceLog(6)
                If ObjPBSignal(6) <> "" Then
                    PBSignal6.Load(ObjPBSignal(6))
                End If
                If ObjMobNo(6) <> Nothing Then
                    lblmob6.Text = "(" & ObjMobNo(6) & ")"
                Else
                    lblmob6.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart7.Enabled Then
                lblmobile7.Text = MobNo(7)
                lblaudiofile7.Text = AFile(7)
                lblstatus7.Text = Status(7)
                txtlog7.Text = VoiceLog(7)
                If ObjPBSignal(7) <> "" Then
                    PBSignal7.Load(ObjPBSignal(7))
                End If
                If ObjMobNo(7) <> Nothing Then
                    lblmob7.Text = "(" & ObjMobNo(7) & ")"
                Else
                    lblmob7.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart8.Enabled Then
                lblmobile8.Text = MobNo(8)
                lblaudiofile8.Text = AFile(8)
                lblstatus8.Text = Status(8)
                txtlog8.Text = VoiceLog(8)
                If ObjPBSignal(8) <> "" Then
                    PBSignal8.Load(ObjPBSignal(8))
                End If
                If ObjMobNo(8) <> Nothing Then
                    lblmob8.Text = "(" & ObjMobNo(8) & ")"
                Else
                    lblmob8.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart9.Enabled Then
                lblmobile9.Text = MobNo(9)
                lblaudiofile9.Text = AFile(9)
                lblstatus9.Text = Status(9)
                txtlog9.Text = VoiceLog(9)
                If ObjPBSignal(9) <> "" Then
                    PBSignal9.Load(ObjPBSignal(9))
                End If
                If ObjMobNo(9) <> Nothing Then
                    lblmob9.Text = "(" & ObjMobNo(9) & ")"
                Else
                    lblmob9.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart10.Enabled Then
                lblmobile10.Text = MobNo(10)
                lblaudiofile10.Text = AFile(10)
                lblstatus10.Text = Status(10)
                txtlog10.Text = VoiceLog(10)
                If ObjPBSignal(10) <> "" Then
                    PBSignal10.Load(ObjPBSignal(10))
                End If
                If ObjMobNo(10) <> Nothing Then
                    lblmob10.Text = "(" & ObjMobNo(10) & ")"
                Else
                    lblmob10.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart11.Enabled Then
                lblmobile11.Text = MobNo(11)
                lblaudiofile11.Text = AFile(11)
                lblstatus11.Text = Status(11)
                txtlog11.Text = VoiceLog(11)
                If ObjPBSignal(11) <> "" Then
                    PBSignal11.Load(ObjPBSignal(11))
                End If
                If ObjMobNo(11) <> Nothing Then
                    lblmob11.Text = "(" & ObjMobNo(11) & ")"
                Else
                    lblmob11.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart12.Enabled Then
                lblmobile12.Text = MobNo(12)
                lblaudiofile12.Text = AFile(12)
                lblstatus12.Text = Status(12)
                txtlog12.Text = VoiceLog(12)
                If ObjPBSignal(12) <> "" Then
                    PBSignal12.Load(ObjPBSignal(12))
                End If
                If ObjMobNo(12) <> Nothing Then
                    lblmob12.Text = "(" & ObjMobNo(12) & ")"
                Else
                    lblmob12.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart13.Enabled Then
                lblmobile13.Text = MobNo(13)
                lblaudiofile13.Text = AFile(13)
                lblstatus13.Text = Status(13)
                txtlog13.Text = VoiceLog(13)
                If ObjPBSignal(13) <> "" Then
                    PBSignal13.Load(ObjPBSignal(13))
                End If
                If ObjMobNo(13) <> Nothing Then
                    lblmob13.Text = "(" & ObjMobNo(13) & ")"
                Else
                    lblmob13.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart14.Enabled Then
                lblmobile14.Text = MobNo(14)
                lblaudiofile14.Text = AFile(14)
                lblstatus14.Text = Status(14)
                txtlog14.Text = VoiceLog(14)
                If ObjPBSignal(14) <> "" Then
                    PBSignal14.Load(ObjPBSignal(14))
                End If
                If ObjMobNo(14) <> Nothing Then
                    lblmob14.Text = "(" & ObjMobNo(14) & ")"
                Else
                    lblmob14.Text = "Not Mapped"
                End If
            End If

            ' The display depends on the start button's Enabled state, not on Voiceflag. A slot
            ' with Voiceflag False but an enabled start button is therefore not refreshed here
            ' either.
            If Not cmdstart15.Enabled Then
                lblmobile15.Text = MobNo(15)
                lblaudiofile15.Text = AFile(15)
                lblstatus15.Text = Status(15)
                txtlog15.Text = VoiceLog(15)
                If ObjPBSignal(15) <> "" Then
                    PBSignal15.Load(ObjPBSignal(15))
                End If
                If ObjMobNo(15) <> Nothing Then
                    lblmob15.Text = "(" & ObjMobNo(15) & ")"
                Else
                    lblmob15.Text = "Not Mapped"
                End If
            End If


            If Not cmdstart16.Enabled Then
                lblmobile16.Text = MobNo(16)
                lblaudiofile16.Text = AFile(16)
                lblstatus16.Text = Status(16)
                txtlog16.Text = VoiceLog(16)
                If ObjPBSignal(16) <> "" Then
                    PBSignal16.Load(ObjPBSignal(16))
                End If
                If ObjMobNo(16) <> Nothing Then
                    lblmob16.Text = "(" & ObjMobNo(16) & ")"
                Else
                    lblmob16.Text = "Not Mapped"
                End If
            End If


            If Not cmdstart17.Enabled Then
                lblmobile17.Text = MobNo(17)
                lblaudiofile17.Text = AFile(17)
                lblstatus17.Text = Status(17)
                txtlog17.Text = VoiceLog(17)
                If ObjPBSignal(17) <> "" Then
                    PBSignal17.Load(ObjPBSignal(17))
                End If
                If ObjMobNo(17) <> Nothing Then
                    lblmob17.Text = "(" & ObjMobNo(17) & ")"
                Else
                    lblmob17.Text = "Not Mapped"
                End If
            End If


            If Not cmdstart18.Enabled Then
                lblmobile18.Text = MobNo(18)
                lblaudiofile18.Text = AFile(18)
                lblstatus18.Text = Status(18)
                txtlog18.Text = VoiceLog(18)
                If ObjPBSignal(18) <> "" Then
                    PBSignal18.Load(ObjPBSignal(18))
                End If
                If ObjMobNo(18) <> Nothing Then
                    lblmob18.Text = "(" & ObjMobNo(18) & ")"
                Else
                    lblmob18.Text = "Not Mapped"
                End If
            End If


            If Not cmdstart19.Enabled Then
                lblmobile19.Text = MobNo(19)
                lblaudiofile19.Text = AFile(19)
                lblstatus19.Text = Status(19)
                txtlog19.Text = VoiceLog(19)
                If ObjPBSignal(19) <> "" Then
                    PBSignal19.Load(ObjPBSignal(19))
                End If
                If ObjMobNo(19) <> Nothing Then
                    lblmob19.Text = "(" & ObjMobNo(19) & ")"
                Else
                    lblmob19.Text = "Not Mapped"
                End If
            End If


            If Not cmdstart20.Enabled Then
                lblmobile20.Text = MobNo(20)
                lblaudiofile20.Text = AFile(20)
                lblstatus20.Text = Status(20)
                txtlog20.Text = VoiceLog(20)
                If ObjPBSignal(20) <> "" Then
                    PBSignal20.Load(ObjPBSignal(20))
                End If
                If ObjMobNo(20) <> Nothing Then
                    lblmob20.Text = "(" & ObjMobNo(20) & ")"
                Else
                    lblmob20.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart21.Enabled Then
                lblmobile21.Text = MobNo(21)
                lblaudiofile21.Text = AFile(21)
                lblstatus21.Text = Status(21)
                txtlog21.Text = VoiceLog(21)
                If ObjPBSignal(21) <> "" Then
                    PBSignal21.Load(ObjPBSignal(21))
                End If
                If ObjMobNo(21) <> Nothing Then
                    lblmob21.Text = "(" & ObjMobNo(21) & ")"
                Else
                    lblmob21.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart22.Enabled Then
                lblmobile22.Text = MobNo(22)
                lblaudiofile22.Text = AFile(22)
                lblstatus22.Text = Status(22)
                txtlog22.Text = VoiceLog(22)
                If ObjPBSignal(22) <> "" Then
                    PBSignal22.Load(ObjPBSignal(22))
                End If
                If ObjMobNo(22) <> Nothing Then
                    lblmob22.Text = "(" & ObjMobNo(22) & ")"
                Else
                    lblmob22.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart23.Enabled Then
                lblmobile23.Text = MobNo(23)
                lblaudiofile23.Text = AFile(23)
                lblstatus23.Text = Status(23)
                txtlog23.Text = VoiceLog(23)
                If ObjPBSignal(23) <> "" Then
                    PBSignal23.Load(ObjPBSignal(23))
                End If
                If ObjMobNo(23) <> Nothing Then
                    lblmob23.Text = "(" & ObjMobNo(23) & ")"
                Else
                    lblmob23.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart24.Enabled Then
                lblmobile24.Text = MobNo(24)
                lblaudiofile24.Text = AFile(24)
                lblstatus24.Text = Status(24)
                txtlog24.Text = VoiceLog(24)
                If ObjPBSignal(24) <> "" Then
                    PBSignal24.Load(ObjPBSignal(24))
                End If
                If ObjMobNo(24) <> Nothing Then
                    lblmob24.Text = "(" & ObjMobNo(24) & ")"
                Else
                    lblmob24.Text = "Not Mapped"
                End If
            End If

            ' The text log for slot 25 is replaced, not appended. If VoiceLog(25) is shortened or
            ' reset elsewhere, txtlog25 shows the shorter text on the next refresh.
            If Not cmdstart25.Enabled Then
                lblmobile25.Text = MobNo(25)
                lblaudiofile25.Text = AFile(25)
                lblstatus25.Text = Status(25)
                txtlog25.Text = VoiceLog(25)
                If ObjPBSignal(25) <> "" Then
                    PBSignal25.Load(ObjPBSignal(25))
                End If
                If ObjMobNo(25) <> Nothing Then
                    lblmob25.Text = "(" & ObjMobNo(25) & ")"
                Else
                    lblmob25.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart26.Enabled Then
                lblmobile26.Text = MobNo(26)
                lblaudiofile26.Text = AFile(26)
                lblstatus26.Text = Status(26)
                txtlog26.Text = VoiceLog(26)
                If ObjPBSignal(26) <> "" Then
                    PBSignal26.Load(ObjPBSignal(26))
                End If
                If ObjMobNo(26) <> Nothing Then
                    lblmob26.Text = "(" & ObjMobNo(26) & ")"
                Else
                    lblmob26.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart27.Enabled Then
                lblmobile27.Text = MobNo(27)
                lblaudiofile27.Text = AFile(27)
                lblstatus27.Text = Status(27)
                txtlog27.Text = VoiceLog(27)
                If ObjPBSignal(27) <> "" Then
                    PBSignal27.Load(ObjPBSignal(27))
                End If
                If ObjMobNo(27) <> Nothing Then
                    lblmob27.Text = "(" & ObjMobNo(27) & ")"
                Else
                    lblmob27.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart28.Enabled Then
                lblmobile28.Text = MobNo(28)
                lblaudiofile28.Text = AFile(28)
                lblstatus28.Text = Status(28)
                txtlog28.Text = VoiceLog(28)
                If ObjPBSignal(28) <> "" Then
                    PBSignal28.Load(ObjPBSignal(28))
                End If
                If ObjMobNo(28) <> Nothing Then
                    lblmob28.Text = "(" & ObjMobNo(28) & ")"
                Else
                    lblmob28.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart29.Enabled Then
                lblmobile29.Text = MobNo(29)
                lblaudiofile29.Text = AFile(29)
                lblstatus29.Text = Status(29)
                txtlog29.Text = VoiceLog(29)
                If ObjPBSignal(29) <> "" Then
                    PBSignal29.Load(ObjPBSignal(29))
                End If
                If ObjMobNo(29) <> Nothing Then
                    lblmob29.Text = "(" & ObjMobNo(29) & ")"
                Else
                    lblmob29.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart30.Enabled Then
                lblmobile30.Text = MobNo(30)
                lblaudiofile30.Text = AFile(30)
                lblstatus30.Text = Status(30)
                txtlog30.Text = VoiceLog(30)
                If ObjPBSignal(30) <> "" Then
                    PBSignal30.Load(ObjPBSignal(30))
                End If
                If ObjMobNo(30) <> Nothing Then
                    lblmob30.Text = "(" & ObjMobNo(30) & ")"
                Else
                    lblmob30.Text = "Not Mapped"
                End If
            End If

            If Not cmdstart31.Enabled Then
                lblmobile31.Text = MobNo(31)
                lblaudiofile31.Text = AFile(31)
                lblstatus31.Text = Status(31)
                txtlog31.Text = VoiceLog(31)
                If ObjPBSignal(31) <> "" Then
                    PBSignal31.Load(ObjPBSignal(31))
                End If
                If ObjMobNo(31) <> Nothing Then
                    lblmob31.Text = "(" & ObjMobNo(31) & ")"
                Else
                    lblmob31.Text = "Not Mapped"
                End If
            End If

            ' Slot 32 is the last refreshed. A new slot would need its own block here, a matching
            ' block in the Voiceflag pass below, array room for its index, and controls with the
            ' same numeric suffix.
            If Not cmdstart32.Enabled Then
                lblmobile32.Text = MobNo(32)
                lblaudiofile32.Text = AFile(32)
                lblstatus32.Text = Status(32)
                txtlog32.Text = VoiceLog(32)
                If ObjPBSignal(32) <> "" Then
                    PBSignal32.Load(ObjPBSignal(32))
                End If
                If ObjMobNo(32) <> Nothing Then
                    lblmob32.Text = "(" & ObjMobNo(32) & ")"
                Else
                    lblmob32.Text = "Not Mapped"
                End If
            End If

            ' This second pass returns finished slots to their idle controls. It runs after all
            ' refresh blocks, so in the tick where a slot's flag first reads True while its start
            ' button is still disabled, that slot gets one last refresh above. After that its
            ' display is frozen, because from the next tick the enabled start button skips its
            ' refresh block.
            If Voiceflag(1) = True Then
                ' Enabling start is the same state that the refresh condition keys on. Once
                ' cmdstart1 is enabled, slot 1 is treated as idle by the first pass, and disabling
                ' cmdstop1 leaves only the start button usable for the slot.
                cmdstart1.Enabled = True
                cmdstop1.Enabled = False
                ' The volume combo is enabled together with the start button, so both become
                ' usable at the same moment.
                cmbvol1.Enabled = True
                ' Assigning Nothing only clears this array element. It runs no code on the object
                ' the element held, so any work that object is still doing is unaffected by this
                ' line.
                thrVoiceCall(1) = Nothing
            End If

            ' Voiceflag is not cleared by this handler. While Voiceflag(2) stays True, every tick
            ' repeats these four assignments, and a start button that other code disables would be
            ' enabled again on the next tick.
            If Voiceflag(2) = True Then
                cmdstart2.Enabled = True
                cmdstop2.Enabled = False
                cmbvol2.Enabled = True
                thrVoiceCall(2) = Nothing
            End If

            If Voiceflag(3) = True Then
                cmdstart3.Enabled = True
                cmdstop3.Enabled = False
                cmbvol3.Enabled = True
                thrVoiceCall(3) = Nothing
            End If

            If Voiceflag(4) = True Then
                cmdstart4.Enabled = True
                cmdstop4.Enabled = False
                cmbvol4.Enabled = True
                thrVoiceCall(4) = Nothing
            End If

            If Voiceflag(5) = True Then
                cmdstart5.Enabled = True
                cmdstop5.Enabled = False
                cmbvol5.Enabled = True
                thrVoiceCall(5) = Nothing
            End If

            If Voiceflag(6) = True Then
                cmdstart6.Enabled = True
                cmdstop6.Enabled = False
                cmbvol6.Enabled = True
                thrVoiceCall(6) = Nothing
            End If

            ' Each flag is tested with = True. A False element, or the default value of an unset
            ' Boolean, leaves that slot's buttons, volume combo and thread entry as they are.
            If Voiceflag(7) = True Then
                cmdstart7.Enabled = True
                cmdstop7.Enabled = False
                cmbvol7.Enabled = True
                thrVoiceCall(7) = Nothing
            End If

            If Voiceflag(8) = True Then
                cmdstart8.Enabled = True
                cmdstop8.Enabled = False
                cmbvol8.Enabled = True
                thrVoiceCall(8) = Nothing
            End If

            If Voiceflag(9) = True Then
                cmdstart9.Enabled = True
                cmdstop9.Enabled = False
                cmbvol9.Enabled = True
                thrVoiceCall(9) = Nothing
            End If

            If Voiceflag(10) = True Then
                cmdstart10.Enabled = True
                cmdstop10.Enabled = False
                cmbvol10.Enabled = True
                thrVoiceCall(10) = Nothing
            End If

            If Voiceflag(11) = True Then
                cmdstart11.Enabled = True
                cmdstop11.Enabled = False
                cmbvol11.Enabled = True
                thrVoiceCall(11) = Nothing
            End If

            If Voiceflag(12) = True Then
                cmdstart12.Enabled = True
                cmdstop12.Enabled = False
                cmbvol12.Enabled = True
                thrVoiceCall(12) = Nothing
            End If

            If Voiceflag(13) = True Then
                cmdstart13.Enabled = True
                cmdstop13.Enabled = False
                cmbvol13.Enabled = True
                thrVoiceCall(13) = Nothing
            End If

            If Voiceflag(14) = True Then
                cmdstart14.Enabled = True
                cmdstop14.Enabled = False
                cmbvol14.Enabled = True
                thrVoiceCall(14) = Nothing
            End If

            If Voiceflag(15) = True Then
                cmdstart15.Enabled = True
                cmdstop15.Enabled = False
                cmbvol15.Enabled = True
                thrVoiceCall(15) = Nothing
            End If

            ' Slot 16's buttons change only through this block in this handler. The refresh pass
            ' above reads cmdstart16.Enabled but never writes it.
            If Voiceflag(16) = True Then
                cmdstart16.Enabled = True
                cmdstop16.Enabled = False
                cmbvol16.Enabled = True
                thrVoiceCall(16) = Nothing
            End If

            If Voiceflag(17) = True Then
                cmdstart17.Enabled = True
                cmdstop17.Enabled = False
                cmbvol17.Enabled = True
                thrVoiceCall(17) = Nothing
            End If

            If Voiceflag(18) = True Then
                cmdstart18.Enabled = True
                cmdstop18.Enabled = False
                cmbvol18.Enabled = True
                thrVoiceCall(18) = Nothing
            End If

            If Voiceflag(19) = True Then
                cmdstart19.Enabled = True
                cmdstop19.Enabled = False
                cmbvol19.Enabled = True
                thrVoiceCall(19) = Nothing
            End If

            If Voiceflag(20) = True Then
                cmdstart20.Enabled = True
                cmdstop20.Enabled = False
                cmbvol20.Enabled = True
                thrVoiceCall(20) = Nothing
            End If

            If Voiceflag(21) = True Then
                cmdstart21.Enabled = True
                cmdstop21.Enabled = False
                cmbvol21.Enabled = True
                thrVoiceCall(21) = Nothing
            End If

            If Voiceflag(22) = True Then
                cmdstart22.Enabled = True
                cmdstop22.Enabled = False
                cmbvol22.Enabled = True
                thrVoiceCall(22) = Nothing
            End If

            If Voiceflag(23) = True Then
                cmdstart23.Enabled = True
                cmdstop23.Enabled = False
                cmbvol23.Enabled = True
                thrVoiceCall(23) = Nothing
            End If

            If Voiceflag(24) = True Then
                cmdstart24.Enabled = True
                cmdstop24.Enabled = False
                cmbvol24.Enabled = True
                thrVoiceCall(24) = Nothing
            End If

            If Voiceflag(25) = True Then
                cmdstart25.Enabled = True
                cmdstop25.Enabled = False
                cmbvol25.Enabled = True
                thrVoiceCall(25) = Nothing
            End If

            ' The four assignments in each block have no dependencies on one another. If one
            ' fails, it is passed over and the remaining ones for slot 26 still run.
            If Voiceflag(26) = True Then
                cmdstart26.Enabled = True
                cmdstop26.Enabled = False
                cmbvol26.Enabled = True
                thrVoiceCall(26) = Nothing
            End If

            If Voiceflag(27) = True Then
                cmdstart27.Enabled = True
                cmdstop27.Enabled = False
                cmbvol27.Enabled = True
                thrVoiceCall(27) = Nothing
            End If

            If Voiceflag(28) = True Then
                cmdstart28.Enabled = True
                cmdstop28.Enabled = False
                cmbvol28.Enabled = True
                thrVoiceCall(28) = Nothing
            End If

            If Voiceflag(29) = True Then
                cmdstart29.Enabled = True
                cmdstop29.Enabled = False
                cmbvol29.Enabled = True
                thrVoiceCall(29) = Nothing
            End If

            If Voiceflag(30) = True Then
                cmdstart30.Enabled = True
                cmdstop30.Enabled = False
                cmbvol30.Enabled = True
                thrVoiceCall(30) = Nothing
            End If

            If Voiceflag(31) = True Then
                cmdstart31.Enabled = True
                cmdstop31.Enabled = False
                cmbvol31.Enabled = True
                thrVoiceCall(31) = Nothing
            End If

            ' This is the last slot. The Voiceflag pass covers indices 1 to 32 only, so a flag set
            ' at any other index has no effect on the form.
            If Voiceflag(32) = True Then
                cmdstart32.Enabled = True
                cmdstop32.Enabled = False
                cmbvol32.Enabled = True
                thrVoiceCall(32) = Nothing
            End If

    End Sub


End Class
