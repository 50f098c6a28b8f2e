' Windows Forms front end for a USB HID radio device: it reads and writes the device's settings,
' shows live position and signal reports, and downloads stored tracks from four memory banks into
' KML, KMZ and text files. Each outgoing command is a report whose element 0 is a zero report ID
' and whose element 1 is a single command or value byte. Incoming reports land in BufferIn, are
' shifted into TempBuffer by PassBuffer and decoded by PortDataReceived, which dispatches on the
' first character of the text. Startup is a chain: a '&' report asks for the firmware version, '{'
' asks for the bootloader version, and '}' starts Timer3, which clicks Button_read to fetch every
' setting. Form fields such as line, SaveString, in_counter, mem_download and initial_click are
' shared between the button handlers, the receive path and the file writer, and many received
' lines are also appended to temp.log in the working directory.
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Globalization
Imports System.Text
Imports System.IO.Packaging

Public Class GARVEVEL_APP

 ''' <summary>
 ''' Vendor and product IDs passed to every hidWriteEx and hidGetHandle call and compared in
 ''' OnUnplugged, so only this device's removal resets the form.
 ''' </summary>
 Const VendorID1 = &H1781
 Const ProductID1 = &H7EF
 ''' <summary>
 ''' Handle fetched by OnChanged; the callback methods take a parameter with the same name, which
 ''' hides this field inside them.
 ''' </summary>
 Dim pHandle1 As Integer
 ''' <summary>
 ''' Held from Load until FormClosed so that a second copy of the program finds the named mutex
 ''' already owned.
 ''' </summary>
 Dim objMutex As Threading.Mutex


'GENERAL COMMANDS  
'''''''''''''''''''''''''''''''''''''''''  
 Const BufferInSize As Integer = 64
 Const BufferOutSize As Integer = 64
 ''' <summary>
 ''' VB array declarations give the upper bound, so this holds 65 bytes (0 to 64): element 0 is the
 ''' report ID and elements 1 to 64 are the payload that PassBuffer copies out.
 ''' </summary>
 Dim BufferIn(BufferInSize) As Byte
 ''' <summary>
 ''' Also 65 bytes; every send sets element 0 to 0 and puts one command or value byte in element 1
 ''' before passing BufferOut(0) to hidWriteEx.
 ''' </summary>
 Dim BufferOut(BufferOutSize) As Byte 
 ''' <summary>
 ''' Payload of the last report with the report ID removed; PortDataReceived, receive_firmware_init
 ''' and receive_bootloader_init decode it as ASCII text.
 ''' </summary>
 Dim TempBuffer(BufferInSize) As Byte
  
  Dim i As Integer
  Dim j As Integer
  Dim d As Double
  Dim line As String
  Dim read_bt As Boolean
  
 
  ''' <summary>
  ''' Set to True whenever PortDataReceived finishes handling a report, except when it leaves early
  ''' during a memory download.
  ''' </summary>
  Public DataReceived As Boolean
  Dim mask As Byte
 
  Dim bytes As Byte()
  Dim SaveString As String
   Dim TempString As String
  Dim temp_string_array() As String
  Dim temp_string As String
  Dim saveFileDialog1 As SaveFileDialog = New SaveFileDialog()
   Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog()
  Dim sw As StreamWriter
  Dim infoReader As FileInfo
  Dim megabytes As Double
Dim temp_uint As UInteger
  ''' <summary>
  ''' Records from the device are ';'-separated; parse_data and downlodmemory_KMZ split on this.
  ''' </summary>
  Dim StringSeparators As String() = {";"}
  Dim StringSeparators1 As String() = {" "}
  Dim CH() As String = New String(7) {}
  Dim CD() As String = New String(2) {}
  Dim time_stamp As Double
  Dim lineCount As Integer
  Dim lineCounter As Integer
   Dim OpenString As String
  Dim string_len As Integer
  Dim SaveString1 As String
  Dim frequency As UInteger
  Dim MEM_INTERVAL As Byte
  Dim stemp As UInteger
  Dim SMS_FRQ_BYTE0 As Byte
  Dim SMS_FRQ_BYTE1 As Byte
  Dim temp_date As New Date
  Dim RADIUS_B0 As Byte
  Dim RADIUS_B1 As Byte
  Dim RADIUS_B2 As Byte
         Dim RADIUS_B3 As Byte
         Dim text_byte As Byte
        Dim lat As String
Dim lat1 As Double
         Dim lat2 As Double
 Dim lon As String
Dim lon1 As Double
         Dim lon2 As Double
Dim altitude As Double
Dim longitude As Double
Dim latitude As Double
''' <summary>
''' Position in the eight-value '$' settings sequence (0 to 7); Button_read resets it to 0 and the
''' eighth value wraps it back to 0.
''' </summary>
Dim in_counter As Integer
Dim bw As Integer
Dim time_zone As Integer
Dim battery As Integer
Dim power As Integer
 ''' <summary>
 ''' Fields of one record after splitting on ';'; parse_data reads indexes 0 to 12, so a record
 ''' needs at least 13 fields.
 ''' </summary>
 Dim CH_RAW() As String = New String(15) {}

''' <summary>
''' Index of the first record line of the last bank listing in TextBox_INPUT, found by the backward
''' scan in downlodmemory_KMZ.
''' </summary>
Dim startpoint As Integer

 'MEMORY DOWNLOAD VARIABLES
''''''''''''''''''''''''''''''''''''''''''''     
 Dim mem_download As Integer
  ''' <summary>
  ''' Collects one point Placemark per record; it ends up only in the full document that is zipped
  ''' into the KMZ.
  ''' </summary>
  Dim kmz_string As String
   ''' <summary>
   ''' Holds the KML header plus the LineString coordinates; it is later closed off and written
   ''' alone as the final .kml file.
   ''' </summary>
   Dim kml_string As String
    Dim KMZFilePath As String
     Dim KMLFilePath As String
      Dim TXTFilePath As String
     Dim TMPFilePath As String
    Dim FileString As String  
''' <summary>
''' 1, 2 or 3 taken from the first two characters of the firmware version; Button_read uses it to
''' pick which controls to enable and then sets it back to 0.
''' </summary>
Dim initial_click As Byte
 Public thread_wait_for_data As System.Threading.Thread
    Public thread_sleep As System.Threading.Thread
''' <summary>
''' Startup order: single-instance check, culture, background threads, HID connection, then reset of
''' the receive flags and a session marker in temp.log.
''' </summary>
Private Sub GARVEVEL_APP_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    Application.EnableVisualStyles()


        ' WaitOne with a zero timeout returns at once; False means another process holds the named
        ' mutex, so this copy shows a message and ends.
        objMutex = New Threading.Mutex(False, "MyApplicationName")
        If Not objMutex.WaitOne(0, False) Then
            objMutex.Close()
            objMutex = Nothing
            MessageBox.Show("Another instance is already running!")
            End
        End If

    

        ' With en-US, Double.Parse and ToString on the UI thread use '.' as the decimal point,
        ' which matches coordinate fields such as 45.1234567 in the device records.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")

        ' Lets code running on threads other than the UI thread set control properties without the
        ' cross-thread InvalidOperationException.
        Control.CheckForIllegalCrossThreadCalls = False

   ' Both threads run methods of ER; their Thread objects are kept in public fields.
   thread_wait_for_data = New Threading.Thread(AddressOf ER.WaitForData)
        thread_wait_for_data.Start()

        thread_sleep = New System.Threading.Thread(AddressOf ER.Sleep)
        thread_sleep.Start()
        
 Call ConnectToHID(Me)

    read_bt = False
    ' Starts True so that the first exchange does not begin with the flag cleared.
    DataReceived = True
	mem_download = 0
    
    Label29.Visible = False
        '-----------------------------temp.log-----------------------------------    
Try  
    ' True opens in append mode; any failure here is ignored so startup continues without a log.
    sw = My.Computer.FileSystem.OpenTextFileWriter(Directory.GetCurrentDirectory() & "\temp.log", True)
    ' Lines beginning with an apostrophe mark the start of a session in the log.
    sw.WriteLine("'" & Format(Now, "General Date"))
    sw.Close()
Catch ex As Exception
   
End Try 
'---------------------------------------------------------------------------
       
End Sub

''' <summary>
''' Releases the HID connection and the single-instance mutex so a new copy can start afterwards.
''' </summary>
Private Sub GARVEVEL_APP_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    DisconnectFromHID()
    objMutex.Close()
    objMutex = Nothing
End Sub

''' <summary>
''' Clears the report ID byte of the receive buffer when the device is attached.
''' </summary>
Public Sub OnPlugged(pHandle1 As Integer)
    BufferIn(0) = 0
End Sub

Public Sub OnUnplugged(pHandle1 As Integer)

    ' And evaluates both ID checks; only removal of the device with these IDs resets the form,
    ' other HID devices are ignored.
    If hidGetVendorID(pHandle1) = VendorID1 And hidGetProductID(pHandle1) = ProductID1 Then   
       ' Read notification is turned off for this device; OnChanged turns it back on.
       hidSetReadNotify(hidGetHandle(VendorID1, ProductID1), False)
        Button_BREO_M.BackColor = Color.Brown
        Button_BREO_M.Text = "USB NOT CONNECTED"
        
 ' Resetting the version labels to "00.00" matters because Button_read tests the first two
 ' characters of Label_Fw, and "00" matches none of its three firmware modes.
 Label_Fw.Text = "00.00"
Label_boot.Text = "00.00"
           
  ' Every control that sends a command or edits a setting is disabled until a new connection runs
  ' the startup chain again.
  Button1.Enabled = False
Button2.Enabled = False
Button3.Enabled = False
Button4.Enabled = False
Button_read.Enabled = False
Button_write.Enabled = False
Button_rssi.Enabled = False
Button_track.Enabled = False
      Button_set.Enabled =False  
 TextBox_period.Enabled =False
TextBox1.Enabled =False
ComboBox1.Enabled =False
ComboBox_Power.Enabled =False
ComboBox_Time_zone.Enabled =False
ComboBox_battery.Enabled =False   
    End If


End Sub
''' <summary>
''' Refreshes the stored handle and enables read notification, so reports from the device reach
''' OnRead.
''' </summary>
Public Sub OnChanged()
    pHandle1 = hidGetHandle(VendorID1, ProductID1)
    hidSetReadNotify(hidGetHandle(VendorID1, ProductID1), True)
End Sub

''' <summary>
''' Entry point for one incoming report: it reads into BufferIn, strips the report ID via
''' PassBuffer, then decodes the text.
''' </summary>
Public Sub OnRead(pHandle1 As Integer)

    ' BufferIn(0) is passed as the start of the receive buffer; on a successful read the payload
    ' fills the following elements.
    If hidRead(pHandle1, BufferIn(0)) Then

        PassBuffer()
       

    End If
   ' Runs whether or not hidRead returned True; when the read fails it decodes whatever TempBuffer
   ' still holds from the previous report.
   PortDataReceived()
    
End Sub
''' <summary>
''' ReDim without Preserve gives a fresh zeroed array of 65 bytes, then bytes 1 to 64 of BufferIn
''' move to 0 to 63; for example a report 0,'$','5' becomes '$','5' followed by zeros, which the
''' decoder later removes.
''' </summary>
Public Sub PassBuffer()    
    ReDim TempBuffer(UBound(BufferIn))
    For i = 1 To UBound(BufferIn)
        TempBuffer(i - 1) = BufferIn(i)
    Next
End Sub


    ''' <summary>
    ''' Decodes one report and acts on its first character: '&amp;', '{' and '}' drive the startup
    ''' chain, '[' and ']' end RSSI and downloads, '!' and '?' carry the two halves of a position
    ''' record, '@' and '&lt;' are text to show, '#' is an RSSI value, '$' is one settings value and
    ''' '%' is only logged; anything else is shown as download data.
    ''' </summary>
    Public Sub PortDataReceived()

        'parsing incoming data  
        '------------------------------------------------------------------------------  
        line = Encoding.ASCII.GetString(TempBuffer).Trim.Replace(Chr(0), "").Replace("*", "°")

        ' Each branch below ends with DataReceived = True so the sequences that wait between
        ' commands can continue.
        If Strings.Left(line, 1) = "&" Then
          'INITIAL_BYTE FIRMWARE VESION (fw)
          'Firmware version initial receive
              '------------------------------
          
           Call ER.Sleep(1)
           ' read_firmware marks the device as connected and sends the firmware version request.
           read_firmware() 
           DataReceived = True
           Call ER.Sleep(1)
        ElseIf Strings.Left(line, 1) = "{" Then
          'FIRMWARE VESION (fwv) received
         'and request BOOTLOADER_VERSION
              '------------------------------   
           Call ER.Sleep(1)
           ' Shows the firmware version and asks for the bootloader version.
           receive_firmware_init()
           DataReceived = True
           Call ER.Sleep(1) 
 
        ElseIf Strings.Left(line, 1) = "}" Then
              'BOOTLOADER_VERSION received
              '------------------------------ 

           Call ER.Sleep(1)
          ' Shows the bootloader version; Timer3 then triggers the full settings read through
          ' Button_read.
          receive_bootloader_init()
           DataReceived = True
           Call ER.Sleep(1) 
            Timer3.Start()
        ElseIf Strings.Left(line, 1) = "[" Then
              'RSSI STOPPED
              '------------------------------ 
          Call ER.Sleep(1)
         ' The device confirms RSSI has stopped, so the button label and the command buttons are
         ' restored here as well as in Button_rssi_Click.
         Button_rssi.Text = "RSSI"
          DataReceived = True
         
      Button1.Enabled = True
Button2.Enabled = True
Button3.Enabled = True
Button4.Enabled = True
Button_read.Enabled = True
Button_write.Enabled = True
      Button_track.Enabled = True
        ElseIf Strings.Left(line, 1) = "]" Then
              'FINISHED_BYTE
              'memory download finished
              '------------------------------ 
            Application.DoEvents()

            ' ']' marks the end of a bank listing; downlodmemory_KMZ turns the lines already in
            ' TextBox_INPUT into files, using mem_download to name them.
            downlodmemory_KMZ()
          Call ER.Sleep(1)
          Button_rssi.Enabled = True
          '-------------------------------------------
           DataReceived = True
            '-------------------------------------------
 Button1.Enabled = True
Button2.Enabled = True
Button3.Enabled = True
Button4.Enabled = True
Button_read.Enabled = True
Button_write.Enabled = True
      Button_track.Enabled = True
                '-------------------------------------------
            Application.DoEvents()
              '-------------------------------------------
        Else
          ' Lines starting with '$' or '%' go to the settings branch at the end; '#' goes to the
          ' RSSI branch; every other prefix is handled in the chain below.
          If Strings.Left(line, 1) <> "$" And Strings.Left(line, 1) <> "%" Then

            If Strings.Left(line, 1) <> "#" Then
            ' A position record arrives in two reports; the '!' half is kept in SaveString until
            ' the '?' half arrives.
            If Strings.Left(line, 1) = "!" Then
                 '----------------------------------
         
                line = line.Trim.Replace("!", "")      
                SaveString = line 

                 Application.DoEvents()
                 
                 
            ElseIf Strings.Left(line, 1) = "?" Then
                '----------------------------------
               
                line = line.Trim.Replace("?", "")

                ' The '?' half is appended to the saved '!' half, so for example "!1;45.1234567;"
                ' and "?12.3456789;..." become one record "1;45.1234567;12.3456789;..." ending in
                ' CRLF.
                SaveString = SaveString & line
                line = SaveString & vbCrLf
                TextBox_INPUT.AppendText(line)

              
                ' add_log writes the whole record including its CRLF, then parse_data splits the
                ' same shared line field into the display labels.
                add_log()
                parse_data()
               
                
                Application.DoEvents()
                 
                
                
            ElseIf Strings.Left(line, 1) = "@" Then
                '----------------------------------                

                line = line.Trim.Replace("@", "") & vbCrLf

                TextBox_INPUT.AppendText(line)

                add_log()
             
                
  Application.DoEvents()

            ElseIf Strings.Left(line, 1) = "<" Then
                '----------------------------------

                line = Encoding.ASCII.GetString(TempBuffer).Trim.Replace(Chr(0), "").Replace("<", "")

                TextBox_INPUT.AppendText(line)

                Application.DoEvents()


                

                
            Else

                ' Plain lines are appended exactly as received, without an added CRLF; these are
                ' the bank records that downlodmemory_KMZ later reads back from TextBox_INPUT.
                TextBox_INPUT.AppendText(line)
             
            Application.DoEvents()
          
            ' During a bank download the handler leaves here, so DataReceived is not set and the
            ' final DoEvents is skipped for each data line.
            If mem_download = 1 Or mem_download = 2  Or mem_download = 3  Or mem_download = 4    Then
            Exit Sub
           
           End If
        End If
            Application.DoEvents()          
         
            Else

               ' '------------------READ RSSI------------------            
            line = line.Trim.Replace("#", "") ' remove  #
           
              ' The bar shows 164 minus the magnitude: -120 gives 44, while -170 would give -6 and
              ' is clamped to 0; Button_track sets the bar range to 0 to 164.
              If 164 - Math.Abs(Int32.Parse(line, NumberStyles.Any)) <0 Then
            ProgressBar1.Value = 0
Else
ProgressBar1.Value = 164 - Math.Abs(Int32.Parse(line, NumberStyles.Any))
          
End If
            Label_rssi.Text = line   
          
            Application.DoEvents()  

            End If
          Else      
' Both '$' and '%' lines are logged on a new line; only '$' lines update the settings controls.
add_log_newl()
            If Strings.Left(line, 1) = "$" Then 
            '------------------if line begins with $
            '----------------------------------
       'GET OPTIONS STATUS
               ''-------------------------
            line = line.Trim.Replace("$", "") ' remove $
           'Frequency
        If in_counter = 0 Then
            TextBox1.Text = line
            in_counter = (in_counter + 1)
        'Transmitter Cycle   
        ElseIf in_counter = 1 Then
          TextBox_period.Text = line
            in_counter = (in_counter + 1)
            'Bandwidth
        ElseIf in_counter = 2 Then
          ' The value is used as a ComboBox index, so it must be a valid item index or setting
          ' SelectedIndex throws.
          ComboBox1.SelectedIndex = Int32.Parse(line, NumberStyles.Any)
            in_counter = (in_counter + 1)
              'Time zone
        ElseIf in_counter = 3 Then
            ComboBox_Time_zone.SelectedIndex = Int32.Parse(line, NumberStyles.Any)
            in_counter = (in_counter + 1)
              'Firmware version
        ElseIf in_counter = 4 Then
            Label_Fw.Text = line
            
            ' The firmware prefix "01", "02" or "03" selects the control layout Button_read
            ' applies; any other prefix leaves initial_click unchanged.
            If Strings.Left(line.Trim.Replace(Chr(0), ""),2) = "01" Then
               initial_click = 1  
            ElseIf Strings.Left(line.Trim.Replace(Chr(0), ""),2) = "02" Then
               initial_click = 2
               ElseIf Strings.Left(line.Trim.Replace(Chr(0), ""),2) = "03" Then
               initial_click = 3  
            End If
            in_counter = (in_counter + 1)
             'Bootloader version
        ElseIf in_counter = 5 Then
            Label_boot.Text = line
            in_counter = (in_counter + 1)
             'Battery voltage
        ElseIf in_counter = 6 Then
          ComboBox_battery.SelectedIndex = Int32.Parse(line, NumberStyles.Any)
            in_counter = (in_counter + 1)
             'Power
        Else
            ' The eighth value wraps the counter to 0 so the next Button_read starts from the
            ' frequency again.
            ComboBox_Power.SelectedIndex = Int32.Parse(line, NumberStyles.Any)
            in_counter = 0
        End If

    End If      
            
          End If
        ' Reached for every branch except the early exit during downloads.
        DataReceived = True
     
        Application.DoEvents()
        End If

End Sub 
   
''' <summary>
''' On first display, offers to clear temp.log once it exceeds 4 MB.
''' </summary>
Private Sub GARVEVEL_APP_Shown(sender As Object, e As EventArgs) Handles Me.Shown
'-----------------------------temp.log-----------------------------------  
infoReader = My.Computer.FileSystem.GetFileInfo(Directory.GetCurrentDirectory() & "\temp.log")
' Length in bytes over 1,048,576 rounded to two decimals: a 5,000,000-byte log gives 4.77 and
' triggers the prompt.
megabytes = Math.Round(infoReader.Length / (1024 * 1024),2)
If megabytes > 4 Then
If MsgBox("LOG FILE IS " & megabytes & "MB, CLEAR LOG FILE?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.Critical, "MESSAGE") = MsgBoxResult.Cancel Then
   Exit Sub 
End If

Try 
    ' False opens in overwrite mode, so confirming empties the log and leaves only a new session
    ' timestamp.
    sw = My.Computer.FileSystem.OpenTextFileWriter(Directory.GetCurrentDirectory() & "\temp.log", False)
    sw.WriteLine("'" & Format(Now, "General Date"))
    sw.Close()
Catch ex As Exception
   MsgBox("temp.log CAN NOT BE OPENED." & vbCrLf & ex.Message,vbOKOnly,"TEMP.LOG")
End Try 
End If
'---------------------------------------------------------------------------
End Sub

''' <summary>
''' Writes the last completed line of TextBox_INPUT to temp.log.
''' </summary>
Private Sub TextBox_INPUT_TextChanged(sender As Object, e As EventArgs) 
    
 Try
If TextBox_INPUT.Text ="" Then Exit Sub 
' Lines ends with the text after the final CRLF, so the entry at UBound - 1 is the last complete
' line; with a single line the index is -1, which throws and is swallowed by the empty Catch.
temp_string_array = TextBox_INPUT.Lines
If temp_string_array(UBound(temp_string_array)-1) = "" Then Exit Sub

sw = My.Computer.FileSystem.OpenTextFileWriter(Directory.GetCurrentDirectory() & "\temp.log", True)
sw.WriteLine(temp_string_array(UBound(temp_string_array)-1))
sw.Close()

Catch ex As Exception
   
End Try                         
End Sub

''' <summary>
''' Rebuilds the form after confirmation and reconnects to the device.
''' </summary>
Private Sub Button_CLEAR_Click(sender As Object, e As EventArgs) Handles Button_CLEAR.Click
    
If   MsgBox("RESTE FORM?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.Critical, "MESSAGE") <> MsgBoxResult.Ok Then
Exit Sub
Else 
TextBox_INPUT.Clear()
' Removing every control and running InitializeComponent again recreates the controls in their
' designer state, so all user changes and enabled states are lost.
Controls.Clear()
InitializeComponent()
Label29.Enabled = False
Label29.Visible = False
' Disconnect and reconnect so the new controls start from the connection state of a fresh session.
DisconnectFromHID()
        Call ConnectToHID(Me)  
End If   

End Sub

''' <summary>
''' Button1 to Button4 each request one memory bank: all command buttons are disabled, mem_download
''' records the bank and the bank number is sent as the command byte; ']' from the device later
''' triggers file generation and re-enables them.
''' </summary>
Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    Button_rssi.Enabled = False
Button1.Enabled = False
Button2.Enabled = False
Button3.Enabled = False
Button4.Enabled = False
Button_read.Enabled = False
Button_write.Enabled = False
Button_track.Enabled =  False
' Must be set before the request so that PortDataReceived treats the incoming lines as download
' data and downlodmemory_KMZ names the files MEM1.
mem_download = 1
TextBox_INPUT.Select()
    BufferOut(0) = 0
    BufferOut(1) = &H1
    hidWriteEx(VendorID1, ProductID1, BufferOut(0))                                              
End Sub

Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
    Button_rssi.Enabled = False
Button1.Enabled = False
Button2.Enabled = False
Button3.Enabled = False
Button4.Enabled = False
Button_read.Enabled = False
Button_write.Enabled = False
Button_track.Enabled =  False
    mem_download = 2
    TextBox_INPUT.Select()
    BufferOut(0) = 0
    BufferOut(1) = &H2
    hidWriteEx(VendorID1, ProductID1, BufferOut(0))
End Sub

Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
    Button_rssi.Enabled = False
Button1.Enabled = False
Button2.Enabled = False
Button3.Enabled = False
Button4.Enabled = False
Button_read.Enabled = False
Button_write.Enabled = False
Button_track.Enabled =  False
mem_download = 3
    TextBox_INPUT.Select()
    BufferOut(0) = 0
    BufferOut(1) = &H3
    hidWriteEx(VendorID1, ProductID1, BufferOut(0))
End Sub

Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
    Button_rssi.Enabled = False
Button1.Enabled = False
Button2.Enabled = False
Button3.Enabled = False
Button4.Enabled = False
Button_read.Enabled = False
Button_write.Enabled = False
Button_track.Enabled =  False
mem_download = 4
    TextBox_INPUT.Select()
    BufferOut(0) = 0
    BufferOut(1) = &H4
    hidWriteEx(VendorID1, ProductID1, BufferOut(0))
End Sub

''' <summary>
''' Validates the frequency field while typing and shows its converted value in Label2.
''' </summary>
Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
Try
     i=Int32.Parse(TextBox1.Text, NumberStyles.Any)
Catch ex As Exception
    i = 0
    ' Static keeps one ToolTip for the life of the form instead of creating a new one on each bad
    ' keystroke.
    Static CreateToolTip As New ToolTip()
        CreateToolTip.IsBalloon = True
        CreateToolTip.UseFading = True
        CreateToolTip.ToolTipIcon = ToolTipIcon.Error
        CreateToolTip.ToolTipTitle = "ONLY USE INTEGERS FROM (6717440 TO 7864320) AND (14123008 to 16383998)"
        
        CreateToolTip.Show("Style is not an Integer value", TextBox1, New Point(0, -80), 2500)
        ' Clearing the text raises TextChanged again; the empty text fails to parse, so the same
        ' tooltip is shown again with i at 0.
        TextBox1.Text = ""
    
End Try
       ' Accepted raw values map to MHz as value * 32 / 2^19: 6717440 gives 410.0000, 8601600
       ' gives 525.0000 and 14123008 gives 862.0000; anything outside both ranges shows zeros.
       If (i >= 6717440 And i <= 8601600) Or (i >= 14123008 And i <= 16383998) Then    	
        	Label2.Text = (i * 32 /(2^19)).ToString("N4") & " MHz"
        	Else
        	Label2.Text = "000.0000 MHz"
		
         End If 
        
End Sub

''' <summary>
''' Reads all settings: eight request bytes are sent in a fixed order, each followed by
''' ER.WaitForData and ER.Sleep(1), and the '$' answers fill the controls in PortDataReceived;
''' afterwards initial_click decides which controls stay enabled.
''' </summary>
Private Sub Button_read_Click(sender As Object, e As EventArgs) Handles Button_read.Click
    
  
Button_rssi.Enabled = False
Button1.Enabled = False
Button2.Enabled = False
Button3.Enabled = False
Button4.Enabled = False
Button_write.Enabled = False
Button_track.Enabled =  False
TextBox_period.Enabled =True
TextBox1.Enabled =True
ComboBox1.Enabled =True
ComboBox_Power.Enabled =True
ComboBox_Time_zone.Enabled =True
ComboBox_battery.Enabled =True   
' Resetting the counter first makes the first '$' answer land in the frequency box.
in_counter = 0

                ' The order of these eight requests must match the order of the in_counter cases
                ' in PortDataReceived.
                BufferOut(0) = 0
                BufferOut(1) = &H8
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                
                ER.WaitForData()
                Call ER.Sleep(1)
              
                 BufferOut(0) = 0
                BufferOut(1) = &HA
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                
                ER.WaitForData()
                Call ER.Sleep(1)
                 
                BufferOut(0) = 0
                BufferOut(1) = &HD
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                
                ER.WaitForData()
                Call ER.Sleep(1)
                   
                BufferOut(0) = 0
                BufferOut(1) = &HF
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                
                ER.WaitForData()
                Call ER.Sleep(1)
                
                BufferOut(0) = 0
                BufferOut(1) = &H1E
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                
                ER.WaitForData()
                Call ER.Sleep(1)
                            
                BufferOut(0) = 0
                BufferOut(1) = &H1F
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                
                ER.WaitForData()
                Call ER.Sleep(1)
                
                 BufferOut(0) = 0
                BufferOut(1) = &H11
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                
                ER.WaitForData()
                Call ER.Sleep(1)
                
                 BufferOut(0) = 0
                BufferOut(1) = &H13
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                
                ER.WaitForData()
                Call ER.Sleep(1)

                ' Branches are tested in order, so while initial_click is 0 the first branch wins
                ' and the Label_Fw prefix is never consulted; each branch sets initial_click back
                ' to 0.
                If initial_click = 0 Then
            Button_rssi.Enabled = True
Button1.Enabled = True
Button2.Enabled = True
Button3.Enabled = True
Button4.Enabled = True
Button_write.Enabled = True
      Button_track.Enabled = True
initial_click = 0
 '-------------------------------------------
           Application.DoEvents()          
            
        ElseIf initial_click = 1 Or Strings.Left(Label_Fw.Text.Trim.Replace(Chr(0),""),2) = "01" Then
        TextBox_period.Enabled =True
TextBox1.Enabled =True
ComboBox1.Enabled =True
ComboBox_Power.Enabled =True
ComboBox_Time_zone.Enabled =True
ComboBox_battery.Enabled =True 

Button1.Enabled = False
Button2.Enabled = False
Button3.Enabled = False
Button4.Enabled = False
Button_read.Enabled = True
Button_write.Enabled = True


    Button_rssi.Enabled = False
    Button_track.Enabled = False 
    Button_set.Enabled = False
        initial_click = 0
         '-------------------------------------------
           Application.DoEvents()          
       
        ElseIf initial_click = 2 Or Strings.Left(Label_Fw.Text.Trim.Replace(Chr(0),""),2) = "02" Then  
            Button1.Enabled = True
Button2.Enabled = True
Button3.Enabled = True
Button4.Enabled = True
Button_read.Enabled = True
Button_write.Enabled = True
      Button_rssi.Enabled = True
      Button_track.Enabled = True     
       Button_set.Enabled =True      
TextBox_period.Text = 0
TextBox_period.Enabled =False
TextBox1.Enabled =True
ComboBox1.Enabled =True
ComboBox_Power.SelectedIndex  = 0
ComboBox_Power.Enabled =False
ComboBox_Time_zone.SelectedIndex  = 0
ComboBox_Time_zone.Enabled =False
ComboBox_battery.SelectedIndex  = 0
ComboBox_battery.Enabled =False 

             initial_click = 0
         '-------------------------------------------
           Application.DoEvents()               
   
            ElseIf initial_click = 3 Or Strings.Left(Label_Fw.Text.Trim.Replace(Chr(0),""),2) = "03" Then    
Button1.Enabled = False
Button2.Enabled = False
Button3.Enabled = False
Button4.Enabled = False
Button_read.Enabled = True
Button_write.Enabled = True
Button_rssi.Enabled = False
      Button_track.Enabled = False 
         Button_set.Enabled =False 

TextBox_period.Text = 0
TextBox_period.Enabled =False
TextBox1.Enabled =True
ComboBox1.Enabled =True
ComboBox_Power.SelectedIndex  = 0
ComboBox_Power.Enabled =False
ComboBox_Time_zone.SelectedIndex  = 0
ComboBox_Time_zone.Enabled =False
ComboBox_battery.SelectedIndex  = 0
ComboBox_battery.Enabled =False 

initial_click = 0
 '-------------------------------------------
           Application.DoEvents()      
    End If

End Sub
''' <summary>
''' Validates every setting, then sends each one as a command byte followed by its value byte,
''' waiting after each report, and finally restores the buttons.
''' </summary>
Private Sub Button_write_Click(sender As Object, e As EventArgs) Handles Button_write.Click

If TextBox1.Text = "" Then
    Dim CreateToolTip As New ToolTip()
        CreateToolTip.IsBalloon = True
        CreateToolTip.UseFading = True
        CreateToolTip.ToolTipIcon = ToolTipIcon.Error
        CreateToolTip.ToolTipTitle = "ONLY USE INTEGERS FROM (6717440 TO 7864320) AND (14123008 to 16383998)"
        
        CreateToolTip.Show("Enter Frequency", TextBox1, New Point(0, -80), 2500)
        TextBox1.Text = ""
        Exit Sub
End If

' Int32.Parse throws on text that is not a number; this handler has no Try, so such input is not
' caught here.
i=Int32.Parse(TextBox1.Text, NumberStyles.Any)

' Same two ranges as in TextBox1_TextChanged; values outside both are rejected and the field
' cleared.
If (i >= 6717440 And i <= 8601600) Or (i >= 14123008 And i <= 16383998) Then
   
    
Else
        Dim CreateToolTip As New ToolTip()
        CreateToolTip.IsBalloon = True
        CreateToolTip.UseFading = True
        CreateToolTip.ToolTipIcon = ToolTipIcon.Error
        CreateToolTip.ToolTipTitle = "ONLY USE INTEGERS FROM (6717440 TO 7864320) AND (14123008 to 16383998)"
        
        CreateToolTip.Show("Style is not an Integer value", TextBox1, New Point(0, -80), 2500)
        TextBox1.Text = ""
        Exit Sub
End If

If TextBox_period.Text = "" Then
    Dim CreateToolTip As New ToolTip()
        CreateToolTip.IsBalloon = True
        CreateToolTip.UseFading = True
        CreateToolTip.ToolTipIcon = ToolTipIcon.Error
        CreateToolTip.ToolTipTitle = "ONLY USE INTEGERS FROM 0 TO 255"
            
       CreateToolTip.Show("Enter transmission cycle", TextBox1, New Point(0, -117), 2500)
        TextBox_period.Text = ""
        Exit Sub
End If

' The transmit cycle is sent as one byte, so it must be 0 to 255.
i=Int32.Parse(TextBox_period.Text, NumberStyles.Any)

    If i >= 256 Or i < 0 Then 
        Dim CreateToolTip As New ToolTip()
        CreateToolTip.IsBalloon = True
        CreateToolTip.UseFading = True
        CreateToolTip.ToolTipIcon = ToolTipIcon.Error
        CreateToolTip.ToolTipTitle = "ONLY USE INTEGERS FROM 0 TO 255"
            
       CreateToolTip.Show("Style is not an Integer value", TextBox1, New Point(0, -117), 2500)
        TextBox_period.Text = ""
        Exit Sub
    End If





' A vbExclamation box has only an OK button, so each of these checks always ends the write when
' nothing is selected.
If ComboBox1.SelectedIndex < 0 Then
    If    MsgBox("SELECT BANDWIDTH MODE",vbExclamation,"MESSAGE") = MsgBoxResult.Ok Then Exit Sub
End If

If ComboBox_Power.SelectedIndex < 0 Then
    If    MsgBox("SELECT POWER LEVEL",vbExclamation,"MESSAGE") = MsgBoxResult.Ok Then Exit Sub
End If

If ComboBox_Time_zone.SelectedIndex < 0 Then
    If    MsgBox("SELECT TIME ZONE",vbExclamation,"MESSAGE") = MsgBoxResult.Ok Then Exit Sub
End If

If ComboBox_battery.SelectedIndex < 0 Then
    If    MsgBox("SELECT BATTERY LIMITING VOLTAGE",vbExclamation,"MESSAGE") = MsgBoxResult.Ok Then Exit Sub
End If

Button_rssi.Enabled = False
Button1.Enabled = False
Button2.Enabled = False
Button3.Enabled = False
Button4.Enabled = False
Button_read.Enabled = False
Button_track.Enabled = False 
        
                 i=Int32.Parse(TextBox1.Text, NumberStyles.Any)
                
                ' stemp is unsigned, and BitConverter gives its bytes lowest first on the
                ' little-endian machines Windows runs on: 8601600 is 0x834000, giving
                ' bytes(0)=0x00, bytes(1)=0x40, bytes(2)=0x83; both ranges stay below 2^24, so
                ' bytes(3) is always zero and not sent.
                stemp = Int32.Parse(TextBox1.Text)
		        bytes = BitConverter.GetBytes (stemp)
               
                ' ComboBox indexes are sent as the value bytes, so each list's item order defines
                ' the values the device receives.
                bw = ComboBox1.SelectedIndex
                time_zone = ComboBox_Time_zone.SelectedIndex
                battery = ComboBox_battery.SelectedIndex
                power = ComboBox_Power.SelectedIndex
                                           
                 '..SEND BANDWIDTH REQUEST
                BufferOut(0) = 0
               BufferOut(1) = &HC
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))            
                Call ER.Sleep(1)
                ER.WaitForData()
                ' '..SEND BANDWIDTH
                BufferOut(0) = 0
                BufferOut(1) =  bw
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()
               ' '..SEND FREQUENCY BYTE2 REQUEST
                BufferOut(0) = 0
                BufferOut(1) = &H5
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()
                ' '..SEND FREQUENCY BYTE2
                BufferOut(0) = 0
                ' Upper and middle frequency bytes go first; byte 0 is sent last under its own
                ' command.
                BufferOut(1) = bytes(2)
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()

                ' '..SEND FREQUENCY BYTE1 REQUEST
                BufferOut(0) = 0
                BufferOut(1) = &H6
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()
                ' '..SEND FREQUENCY BYTE1
                BufferOut(0) = 0
                BufferOut(1) = bytes(1)
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()


                ' '..SEND TRANSMIT CYCLE REQUEST
                BufferOut(0) = 0
               BufferOut(1) = &HB
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()
                ' '..SEND TRANSMIT CYCLE
                BufferOut(0) = 0
                ' Fits in the byte because the range check above limited it to 0 to 255.
                BufferOut(1) =  Int32.Parse(TextBox_period.Text, NumberStyles.Any)
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()

           ' '..SEND TIME ZONE REQUEST
                BufferOut(0) = 0
                BufferOut(1) = &HE
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()
                ' '..SEND TIME ZONE
                BufferOut(0) = 0
                BufferOut(1) = time_zone
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()

          ' '..SEND BATTERY REQUEST
                BufferOut(0) = 0
                BufferOut(1) = &H10
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()
                ' '..SEND BATTERY LIMITING VOLTAGE
                BufferOut(0) = 0
                BufferOut(1) = battery
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()
                
                ' '..SEND POWER REQUEST
                BufferOut(0) = 0
                BufferOut(1) = &H12
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()
                ' '..SEND POWER LEVEL
                BufferOut(0) = 0
                BufferOut(1) = power
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Call ER.Sleep(1)
                ER.WaitForData()


                   '..SAVE BUTTON FREQUENCY BYTE0
                BufferOut(0) = 0
               ' Frequency byte 0 is the final pair of the write sequence.
               BufferOut(1) = &H7
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))               
                Call ER.Sleep(1)
                ER.WaitForData()
                ' '..SAVE BUTTON FREQ BYTE0
                BufferOut(0) = 0
                BufferOut(1) = bytes(0)
                hidWriteEx(VendorID1, ProductID1, BufferOut(0))                   
                Call ER.Sleep(1)
                ER.WaitForData()
                ' The button shows DONE, then ER.Sleep(250) runs before the label returns to WRITE
                ' and the other buttons are enabled again.
                Button_write.Text = "DONE"
                Button_write.Enabled = False
                Call ER.Sleep(250)
                Button_write.Text = "WRITE"
                Button_write.Enabled = True
            Button_rssi.Enabled = True
               Button1.Enabled = True
               Button2.Enabled = True
               Button3.Enabled = True
               Button4.Enabled = True
                Button_read.Enabled = True
                Button_track.Enabled = True 
         My.Application.DoEvents()
          
        
End Sub
   
''' <summary>
''' Toggles RSSI mode by the button text: command 0x09 starts it and disables every other command;
''' command 0x0A stops it and restores them.
''' </summary>
Private Sub Button_rssi_Click(sender As Object, e As EventArgs) Handles Button_rssi.Click
    If Button_rssi.Text = "RSSI"  then
        
        BufferOut(0) = 0 
        BufferOut(1) = &H9 
        hidWriteEx(VendorID1, ProductID1, BufferOut(0)) 
        Call ER.Sleep(1)
        Button_rssi.Text = "RSSI STOP"
        Button1.Enabled = False
        Button2.Enabled = False
Button3.Enabled = False
Button4.Enabled = False
         Button_set.Enabled =False   
    Button_read.Enabled = False
    Button_write.Enabled = False     
      Button_track.Enabled = False   
TextBox_INPUT.Select()
     
        
Else 
BufferOut(0) = 0  
        BufferOut(1) = &HA 
        hidWriteEx(VendorID1, ProductID1, BufferOut(0)) 
        Call ER.Sleep(1)
        Button_rssi.Text = "RSSI"
         Button1.Enabled = True
        Button2.Enabled = True
Button3.Enabled = True
Button4.Enabled = True
         Button_set.Enabled =True
         Button_read.Enabled = True
         Button_write.Enabled = True 
                 Button_track.Enabled = True 
    End If
End Sub

''' <summary>
''' Keeps the transmit cycle field within 0 to 255 while typing.
''' </summary>
Private Sub TextBox_period_TextChanged(sender As Object, e As EventArgs) Handles TextBox_period.TextChanged
Try
     i=Int32.Parse(TextBox_period.Text, NumberStyles.Any)
Catch ex As Exception
    i = 0
    Static CreateToolTip As New ToolTip()
        CreateToolTip.IsBalloon = True
        CreateToolTip.UseFading = True
        CreateToolTip.ToolTipIcon = ToolTipIcon.Error
        CreateToolTip.ToolTipTitle = "ONLY USE INTEGERS FROM 0 TO 255"
            
       CreateToolTip.Show("Style is not an Integer value", TextBox1, New Point(0, -117), 2500)
        TextBox_period.Text = ""
End Try
       ' An out-of-range number such as 300 is replaced by "0", which raises TextChanged again
       ' with a valid value.
       If i >= 256 Or i < 0 Then
           TextBox_period.Text = 0
       ElseIf TextBox_period.Text <> "" Then
           i=Int32.Parse(TextBox_period.Text, NumberStyles.Any)
       End If
        
End Sub

''' <summary>
''' Toggles tracking by the button text: command 0x14 starts it, and command byte 100 stops it.
''' </summary>
Private Sub Button_track_Click(sender As Object, e As EventArgs) Handles Button_track.Click
If Button_track.Text = "TRACK"  then
        
        BufferOut(0) = 0 
        BufferOut(1) = &H14 
        hidWriteEx(VendorID1, ProductID1, BufferOut(0)) 
        Call ER.Sleep(1)
        Button_track.Text = "STOP"
         Button_read.Enabled = False
         Button_write.Enabled = False 
      Button_rssi.Enabled = False
              Button1.Enabled = False
        Button2.Enabled = False
Button3.Enabled = False
Button4.Enabled = False      
     ProgressBar1.Value = 0
' 0 to 164 matches the RSSI bar mapping of 164 minus the magnitude used in PortDataReceived.
ProgressBar1.Minimum = 0
ProgressBar1.Maximum = 164
            Else
           BufferOut(0) = 0 
        BufferOut(1) = 100  
        hidWriteEx(VendorID1, ProductID1, BufferOut(0)) 
        Call ER.Sleep(1)
        Button_track.Text = "TRACK"
         Button_read.Enabled = True
         Button_write.Enabled = True 
          Button_rssi.Enabled = True   
            Button1.Enabled = True
        Button2.Enabled = True
Button3.Enabled = True
Button4.Enabled = True
ProgressBar1.Value = 0

    End If
End Sub
''' <summary>
''' Splits the completed record in the shared line field and fills the live labels; fields 1 and 2
''' are latitude and longitude, 3 to 8 are shown as received, 9 and 10 are raw frequency values and
''' 11 and 12 are shown as text.
''' </summary>
Public Sub parse_data()
 CH_RAW = line.Split(StringSeparators, StringSplitOptions.None)
                'RECEIVED PACKET NUMBER

            Label_pos.Text = CH_RAW(0) & "/" & CH_RAW(11)
            
             'LATITUDE  
            latitude= Double.Parse(CH_RAW(1), NumberStyles.Any)
             ' Latitude is shown with two integer digits and longitude with three, each with seven
             ' decimals.
             Label_lat.Text = latitude.ToString("00.0000000" )
              'LONGITUDE  
            longitude = Double.Parse(CH_RAW(2), NumberStyles.Any)
            Label_lon.Text = longitude.ToString("000.0000000") 
            'ALTITUDE
            
            Label_alt.Text = CH_RAW(3)
            Label_dis.Text = CH_RAW(4)
            Label_bear.Text = CH_RAW(5)
            Label_rssi.Text = CH_RAW(6)
            Label_snr.Text = CH_RAW(7)
            Label_bat.Text = CH_RAW(8)
            ' Same conversion as the frequency field: a raw value of 8601600 shows as 525.0000.
            Label_fn.Text = (Int32.Parse(CH_RAW(9), NumberStyles.Any) * 32 / (2^19)).ToString("N4")
          Label_fa.Text = (Int32.Parse(CH_RAW(10), NumberStyles.Any) * 32 / (2^19)).ToString("N4")
         ' TxTime
            
           Label_tpa.Text = CH_RAW(12)
End Sub
''' <summary>
''' Appends the shared line to temp.log without adding a line break; callers add the CRLF when they
''' build line.
''' </summary>
Public Sub add_log()            
'-----------------------------temp.log----------------------------------- 
Try
    sw = My.Computer.FileSystem.OpenTextFileWriter(Directory.GetCurrentDirectory() & "\temp.log", True)
    sw.Write(line)
    sw.Close()
Catch ex As Exception
    MsgBox("temp.log FILE CAN NOT BE OPENED.",vbOKOnly,"TEMP.LOG")
End Try 
'--------------------------------------------------------------------------- 
End Sub
''' <summary>
''' Starts a new log line before writing; used for the '$' and '%' lines, which arrive without a
''' CRLF.
''' </summary>
Public Sub add_log_newl()
'-----------------------------temp.log-----------------------------------        
Try
    sw = My.Computer.FileSystem.OpenTextFileWriter(Directory.GetCurrentDirectory() & "\temp.log", True)
    sw.Write(vbCrLf & line)
    sw.Close()
Catch ex As Exception
   MsgBox("temp.log FILE CAN NOT BE OPENED.",vbOKOnly,"TEMP.LOG")
End Try 
'---------------------------------------------------------------------------             
End Sub
''' <summary>
''' First step of the startup chain: shows the connected state and sends request 0x20, whose answer
''' arrives as a '{' line.
''' </summary>
Public Sub read_firmware()
             Button_BREO_M.BackColor = Color.Green
            Button_BREO_M.Text = "USB CONNECTED"
            
           Call ER.Sleep(1)
            ' GET FIRMWARE VERSION
            BufferOut(0) = 0
            BufferOut(1) = &H20
            hidWriteEx(VendorID1, ProductID1, BufferOut(0))
            Call ER.Sleep(1)
            ER.WaitForData()
            Call ER.Sleep(1)
End Sub
''' <summary>
''' Second step of the startup chain: shows the firmware version from the '{' report, sends request
''' 0x21, whose answer arrives as a '}' line, and records the firmware mode in initial_click.
''' </summary>
Public Sub receive_firmware_init()
                               line = Encoding.ASCII.GetString(TempBuffer).Trim.Replace(Chr(0), "").Replace("{", "")
                                 Application.DoEvents()
                              Label_Fw.Text = line
                             
                             Application.DoEvents()
              
              Call ER.Sleep(1)
              ' GET BOOTLOADER VERSION
            BufferOut(0) = 0
            BufferOut(1) = &H21
            hidWriteEx(VendorID1, ProductID1, BufferOut(0))
            Call ER.Sleep(1)
            ER.WaitForData()
            Call ER.Sleep(1)
            ' The mode comes from the first two characters of the version text: "02.10", for
            ' example, gives mode 2.
            If Strings.Left(line.Trim.Replace(Chr(0),""),2) = "01" Then
               initial_click = 1  
             Application.DoEvents()
            ElseIf Strings.Left(line.Trim.Replace(Chr(0),""),2) = "02" Then
               initial_click = 2
   Application.DoEvents()
 ElseIf Strings.Left(line.Trim.Replace(Chr(0),""),2) = "03" Then
               initial_click = 3
 Application.DoEvents()
            Else              
            
           End If
     End Sub
''' <summary>
''' Final step of the startup chain: shows the bootloader version from the '}' report.
''' </summary>
Public Sub receive_bootloader_init()
                              line = Encoding.ASCII.GetString(TempBuffer).Trim.Replace(Chr(0), "").Replace("}", "")
            
              Label_boot.Text = line
              Call ER.Sleep(1)
                        Application.DoEvents()            
            
             
    End Sub
    ''' <summary>
    ''' Turns the last bank listing in TextBox_INPUT into three files: a KMZ holding the full KML
    ''' (track line plus one timestamped point per record) and point.png, a .kml holding only the
    ''' track line, and a .txt with time,latitude,longitude,altitude per record; then it opens the
    ''' DOWNLOAD folder and resets mem_download.
    ''' </summary>
    Public Sub downlodmemory_KMZ()
            Cursor.Current = Cursors.WaitCursor  
            Label29.Visible = True 
        
        
           
            Timer1.Start()
            Application.DoEvents()
        '----------------------------------
        SaveString1 = ""       
        'CREATE KMZ 
        
        kmz_string = ""                      
            ' The header opens one Placemark with an extruded LineString; coordinates are appended
            ' in the loop and the closing tags are added after it.
            kml_string = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf &
"<kml xmlns=""http://www.opengis.net/kml/2.2"">" & vbCrLf &
"  <Document>" & vbCrLf &
"    <name>LoRa GPS Track</name>" & vbCrLf &
"    <description></description>" & vbCrLf &
"    <Style id=""yellowLineGreenPoly"">" & vbCrLf &
"      <LineStyle>" & vbCrLf &
"        <color>7f00ffff</color>" & vbCrLf &
"        <width>4</width>" & vbCrLf &
"      </LineStyle>" & vbCrLf &
"      <PolyStyle>" & vbCrLf &
"        <color>7f00ff00</color>" & vbCrLf &
"      </PolyStyle>" & vbCrLf &
"    </Style>" & vbCrLf &
"    <Placemark>" & vbCrLf &
"      <name>relativeToGround Extruded</name>" & vbCrLf &
"      <description></description>" & vbCrLf &
"      <styleUrl>#yellowLineGreenPoly</styleUrl>" & vbCrLf &
"      <LineString>" & vbCrLf &
"        <extrude>1</extrude>" & vbCrLf &
"        <tessellate>1</tessellate>" & vbCrLf &
"        <altitudeMode>relativeToGround</altitudeMode>" & vbCrLf &   
"        <coordinates>" & vbCrLf         
                

'CREATE TXT and KML and find start point
                        For i = UBound(TextBox_INPUT.Lines) - 2 To 0 Step -1   
                        ' Walks backward from the third-to-last entry of Lines to the nearest line
                        ' starting with "=="; startpoint becomes the index just after it, or 0
                        ' when there is none, and keeps its previous value when that entry itself
                        ' starts with "==".
                        line = TextBox_INPUT.Lines(i)
                        If Strings.Left(line, 2) = "==" Then                      
                        Exit For
                        End If
                        startpoint=i
                        Application.DoEvents()
                Next

            ' Reads forward from startpoint and stops at the next "==" line, so only one bank
            ' listing is used; the last two entries of Lines are never read.
            For i = startpoint To UBound(TextBox_INPUT.Lines) - 2                                         
                line = TextBox_INPUT.Lines(i)

                

                    If Strings.Left(line, 2) = "==" Then
                       
                        'This is end of data for this BankX
                        Exit For

                    End If

               
                Application.DoEvents()

                ' Every line in the range must have at least 12 ';'-separated fields with numeric
                ' fields 1 to 3; a shorter or non-numeric line throws here.
                CH_RAW = line.Split(StringSeparators, StringSplitOptions.None)
                
                'LATITUDE  
               
                    latitude = Double.Parse(CH_RAW(1), NumberStyles.Any)
                
                    
               

                'LONGITUDE  
               
                    longitude = Double.Parse(CH_RAW(2), NumberStyles.Any)
                
                
                'ALTITUDE
             
                    altitude = Double.Parse(CH_RAW(3), NumberStyles.Any)
               
' Records whose latitude and longitude are both zero are skipped, while a record with only one of
' them zero is kept.
If latitude <> 0.0 Or longitude <> 0.0 Then
        ' KML coordinates are longitude,latitude,altitude in that order, written with the
        ' invariant culture so the decimal point is always '.'.
        kml_string = kml_string & "          " & longitude.ToString("0.0000000", CultureInfo.InvariantCulture) & ","   
        kml_string = kml_string & latitude.ToString("0.0000000", CultureInfo.InvariantCulture) & ","
        kml_string = kml_string & altitude.ToString("0.00", CultureInfo.InvariantCulture) & vbCrLf

        ' The text file keeps the record's time field first, then latitude, longitude and
        ' altitude.
        SaveString1 = SaveString1 & CH_RAW(11) & ","
        SaveString1 = SaveString1 & latitude.ToString("0.0000000", CultureInfo.InvariantCulture) & ","  
        SaveString1 = SaveString1 & longitude.ToString("0.0000000", CultureInfo.InvariantCulture) & ","  
        SaveString1 = SaveString1 & altitude.ToString("0.00", CultureInfo.InvariantCulture) & vbCrLf          
         
        ' Field 11 must be exactly HH:mm:ss; since the format has no date, the parsed value
        ' carries today's date, and the timestamp below is written with a Z suffix.
        temp_date = Date.ParseExact( CH_RAW(11), "HH:mm:ss" , DateTimeFormatInfo.InvariantInfo , DateTimeStyles.None)   

     
        
        
                ' One Placemark per kept record, using the Balloon_Style defined after the track
                ' and carrying UTC and Altitude values shown in the balloon.
                kmz_string =  kmz_string  & "      <Placemark>" & vbCrLf &
"           <name></name>" & vbCrLf &
"           <TimeStamp>" & vbCrLf &
"               <when>" & temp_date.ToString("yyyy-MM-dd'T'HH:mm:ss.fff", CultureInfo.InvariantCulture) & "Z</when>" & vbCrLf &
"           </TimeStamp>" & vbCrLf &
"           <styleUrl>#Balloon_Style</styleUrl>" & vbCrLf &
"           <ExtendedData>" & vbCrLf &
"                <Data name=""UTC"">" & vbCrLf &
"                    <value>" & temp_date.ToString("HH:mm:ss" ) & "</value>" & vbCrLf &
"                </Data>" & vbCrLf &
"                <Data name=""Altitude"">" & vbCrLf &
"                    <value>" & altitude.ToString("0.00", CultureInfo.InvariantCulture) & " m</value>" & vbCrLf &
"                </Data>" & vbCrLf &
"           </ExtendedData>" & vbCrLf &
"           <Point>" & vbCrLf &
"              <coordinates>" & longitude.ToString("0.0000000", CultureInfo.InvariantCulture) & "," & latitude.ToString("0.0000000", CultureInfo.InvariantCulture) & "," & altitude.ToString("0.00", CultureInfo.InvariantCulture) & "</coordinates>" & vbCrLf &
"              <altitudeMode>relativeToGround</altitudeMode>" & vbCrLf &
"              <extrude>1</extrude>" & vbCrLf &
"           </Point>" & vbCrLf &
"      </Placemark>" & vbCrLf 

            End If
                             
            Next    
             
                    
            ' SaveString now becomes the full document: track, closed LineString, the
            ' Balloon_Style with point.png as icon, then the point Placemarks.
            SaveString = kml_string & "        </coordinates>" & vbCrLf &
"      </LineString>" & vbCrLf &
"    </Placemark>" & vbCrLf &
"   <Style id=""Balloon_Style"">" & vbCrLf &
"       <IconStyle> <Icon> <href>point.png</href> </Icon></IconStyle>" & vbCrLf &
"       <BalloonStyle>" & vbCrLf &
"           <text>" & vbCrLf &
"               <![CDATA[" & vbCrLf &
"                   UTC: $[UTC]" & vbCrLf &
"                   Altitude(Abs): $[Altitude]" & vbCrLf &
"               ]]>" & vbCrLf &
"           </text>" & vbCrLf &
"       </BalloonStyle>" & vbCrLf &
"   </Style>" & vbCrLf
            
            ' The point placemarks follow the style definition so their styleUrl refers to a style
            ' already declared in the document.
            SaveString += kmz_string

            SaveString += "  </Document>" & vbCrLf &
"</kml>"
                            Application.DoEvents() 
            ' kml_string is closed without the style or point placemarks, giving the track-only
            ' document.
            kml_string += "        </coordinates>" & vbCrLf &
"      </LineString>" & vbCrLf &
"    </Placemark>" & vbCrLf &
"  </Document>" & vbCrLf &
        "</kml>"
            temp_string = ""    
         
  ' The four bank branches below differ only in the MEM1 to MEM4 suffix and message texts; each
  ' writes the full KML, zips it with point.png, then overwrites the .kml with the track-only
  ' version and writes the .txt.
  If mem_download = 1 Then
    'download memory bank 1
      
FileString = Directory.GetCurrentDirectory() & "\DOWNLOAD\" & DateTime.Now.Year & "_" & DateTime.Now.Month & "_" & DateTime.Now.Day & "_" & DateTime.Now.Hour & "_" & DateTime.Now.Minute & "_" & DateTime.Now.Second & "_" & "MEM1."
' File names are built from the current year, month, day, hour, minute and second without zero
' padding, so the same bank downloaded twice within one second gets the same names.
KMZFilePath=FileString & "kmz"
KMLFilePath=FileString & "kml"
TXTFilePath=FileString & "txt"
TMPFilePath=FileString & "tmp"

Try
    ' The full document is written first because AddToArchive reads this file into the KMZ.
    sw = My.Computer.FileSystem.OpenTextFileWriter(KMLFilePath, False)
    sw.WriteLine(SaveString)
    sw.Close()
Catch ex As Exception
    MsgBox("MEM1.kml CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE")
End Try
Application.DoEvents() 
'CREATE KMZ - MAKE ZIP ARCHIVE
 'Create Document as a ZIP
        Try  
            ' The package is saved and closed when the Using block ends; a failure in either add
            ' is reported by the Catch below.
            Using myPackageXML As Package = ZipPackage.Open(KMZFilePath, FileMode.OpenOrCreate, FileAccess.ReadWrite)
               ' Add Doc
            AddToArchive(myPackageXML, KMLFilePath)
            ' point.png must exist in the working directory, because the balloon style in the KMZ
            ' refers to it by that name.
            AddToArchive(myPackageXML, Directory.GetCurrentDirectory() & "\point.png")
               End Using
          
               
               
        Catch ex As Exception
            MsgBox("MEM1.kmz CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE")
        End Try
           
        Application.DoEvents()   
     
Try
    ' After zipping, the .kml on disk is replaced by the track-only document, so the KMZ and the
    ' .kml differ in content.
    sw = My.Computer.FileSystem.OpenTextFileWriter(KMLFilePath, False)
    sw.WriteLine(kml_string)
    sw.Close()
Catch ex As Exception
    MsgBox("MEM1.kml CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE") 
End Try
 Application.DoEvents()  

' The text file receives every kept record collected in SaveString1.
Try
    sw = My.Computer.FileSystem.OpenTextFileWriter(TXTFilePath, False)
    sw.WriteLine(SaveString1)
    sw.Close()
   
Catch ex As Exception
    MsgBox("MEM1.txt CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE") 
End Try
                
ElseIf mem_download = 2 Then
    
    'download memory bank 2
    
FileString = Directory.GetCurrentDirectory() & "\DOWNLOAD\" & DateTime.Now.Year & "_" & DateTime.Now.Month & "_" & DateTime.Now.Day & "_" & DateTime.Now.Hour & "_" & DateTime.Now.Minute & "_" & DateTime.Now.Second & "_" & "MEM2."
' Same file naming as bank 1 with the MEM2 suffix.
KMZFilePath=FileString & "kmz"
KMLFilePath=FileString & "kml"
TXTFilePath=FileString & "txt"
TMPFilePath=FileString & "tmp"

Application.DoEvents() 
Try
    sw = My.Computer.FileSystem.OpenTextFileWriter(KMLFilePath, False)
    sw.WriteLine(SaveString)
    sw.Close()
Catch ex As Exception
    MsgBox("MEM2.kml CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE")
End Try

 'Create Document as a ZIP
        Try  
            Using myPackageXML As Package = ZipPackage.Open(KMZFilePath, FileMode.OpenOrCreate, FileAccess.ReadWrite)
               ' Add Doc
            AddToArchive(myPackageXML, KMLFilePath)
            AddToArchive(myPackageXML, Directory.GetCurrentDirectory() & "\point.png")
               End Using
               
               
        Catch ex As Exception
            MsgBox("MEM2.kmz CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE")
        End Try
Try
    sw = My.Computer.FileSystem.OpenTextFileWriter(KMLFilePath, False)
    sw.WriteLine(kml_string)
    sw.Close()
Catch ex As Exception
    MsgBox("MEM2.kml CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE") 
End Try
              Application.DoEvents() 
Try
    sw = My.Computer.FileSystem.OpenTextFileWriter(TXTFilePath, False)
    sw.WriteLine(SaveString1)
    sw.Close()
   
Catch ex As Exception
    MsgBox("MEM2.txt CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE") 
End Try


ElseIf mem_download = 3 Then                 
    'download memory bank 3
    
FileString = Directory.GetCurrentDirectory() & "\DOWNLOAD\" & DateTime.Now.Year & "_" & DateTime.Now.Month & "_" & DateTime.Now.Day & "_" & DateTime.Now.Hour & "_" & DateTime.Now.Minute & "_" & DateTime.Now.Second & "_" & "MEM3."
' Same file naming as bank 1 with the MEM3 suffix.
KMZFilePath=FileString & "kmz"
KMLFilePath=FileString & "kml"
TXTFilePath=FileString & "txt"
TMPFilePath=FileString & "tmp"

Try
    sw = My.Computer.FileSystem.OpenTextFileWriter(KMLFilePath, False)
    sw.WriteLine(SaveString)
    sw.Close()
Catch ex As Exception
    MsgBox("MEM3.kml CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE")
End Try
Application.DoEvents() 
 'Create Document as a ZIP
        Try  
            Using myPackageXML As Package = ZipPackage.Open(KMZFilePath, FileMode.OpenOrCreate, FileAccess.ReadWrite)
               ' Add Doc
          AddToArchive(myPackageXML, KMLFilePath)
         AddToArchive(myPackageXML, Directory.GetCurrentDirectory() & "\point.png")
               End Using           
               
        Catch ex As Exception
            MsgBox("MEM3.kmz CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE")
        End Try
 
Try
    sw = My.Computer.FileSystem.OpenTextFileWriter(KMLFilePath, False)
    sw.WriteLine(kml_string)
    sw.Close()
Catch ex As Exception
    MsgBox("MEM3.kml CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE") 
End Try
Application.DoEvents() 
Try
    sw = My.Computer.FileSystem.OpenTextFileWriter(TXTFilePath, False)
    sw.WriteLine(SaveString1)
    sw.Close()
   
Catch ex As Exception
    MsgBox("MEM3.txt CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE") 
End Try

ElseIf mem_download = 4 Then                 
    'download memory bank 4
    
FileString = Directory.GetCurrentDirectory() & "\DOWNLOAD\" & DateTime.Now.Year & "_" & DateTime.Now.Month & "_" & DateTime.Now.Day & "_" & DateTime.Now.Hour & "_" & DateTime.Now.Minute & "_" & DateTime.Now.Second & "_" & "MEM4."
' Same file naming as bank 1 with the MEM4 suffix.
KMZFilePath=FileString & "kmz"
KMLFilePath=FileString & "kml"
TXTFilePath=FileString & "txt"
TMPFilePath=FileString & "tmp"

Try
    sw = My.Computer.FileSystem.OpenTextFileWriter(KMLFilePath, False)
    sw.WriteLine(SaveString)
    sw.Close()
Catch ex As Exception
    MsgBox("MEM4.kml CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE")
End Try

            
Try 
            Using myPackageXML As Package = ZipPackage.Open(KMZFilePath, FileMode.OpenOrCreate, FileAccess.ReadWrite)
               ' Add Doc
          AddToArchive(myPackageXML, KMLFilePath)
           AddToArchive(myPackageXML, Directory.GetCurrentDirectory() & "\point.png")
            End Using
               
               
        Catch ex As Exception
            MsgBox("MEM4.kmz CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE")
        End Try
Application.DoEvents() 
Try
    sw = My.Computer.FileSystem.OpenTextFileWriter(KMLFilePath, False)
    sw.WriteLine(kml_string)
    sw.Close()
Catch ex As Exception
    MsgBox("MEM4.kml CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE") 
End Try
Try
    sw = My.Computer.FileSystem.OpenTextFileWriter(TXTFilePath, False)
    sw.WriteLine(SaveString1)
    sw.Close()
   
Catch ex As Exception
    MsgBox("MEM4.txt CAN NOT BE CREATED" & vbCrLf & ex.Message,vbOKOnly,"MESSAGE") 
End Try

End If
Application.DoEvents()
' Hides the busy indicator and restores the cursor once all files are written.
Label29.Visible = False   
      Cursor.Current = Cursors.Default
            Timer1.Stop()
''''''''
Application.DoEvents()
        ' Opens the DOWNLOAD folder in Explorer so the new files can be found.
        Process.Start("explorer.exe", Directory.GetCurrentDirectory() & "\DOWNLOAD")
        ' Back to idle, so later plain lines in PortDataReceived no longer take the early exit.
        mem_download = 0
        Application.DoEvents()
End Sub

''' <summary>
''' Adds one file to the package as a part named after the file, reading the whole file into memory
''' and writing it to the part's stream with normal compression.
''' </summary>
Private Sub AddToArchive(zip As Package, fileToAdd As String)
         ' Spaces become underscores before the name is used in the part URI; only the file name
         ' is kept, so both parts sit at the root of the archive.
         Dim uriFileName As String = fileToAdd.Replace(" ", "_")
        Dim zipUri As String = "/" & IO.Path.GetFileName(uriFileName)

        Dim partUri As New Uri(zipUri, UriKind.Relative)
        ' Every part is declared with the zip MIME type, whatever the file contains.
        Dim contentType As String = Net.Mime.MediaTypeNames.Application.Zip

         'The PackagePart contains the information: 
        '  Where to extract the file when it's extracted (partUri) 
        '  The type of content stream (MIME type) (contentType)
        '  The type of compression (CompressionOption.Normal)   
        Dim pkgPart As PackagePart = zip.CreatePart(partUri, contentType, CompressionOption.Normal)

        'Read all of the bytes from the file to add to the zip file 
        Dim bites As Byte() = File.ReadAllBytes(fileToAdd)

        ' Compress and write the bytes to the zip file 
        pkgPart.GetStream().Write(bites, 0, bites.Length)
    End Sub
 

''' <summary>
''' Updates the local clock label on each tick.
''' </summary>
Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
    Label_tloc.Text = Format(Now, "HH:mm:ss")
End Sub
''' <summary>
''' Cycles Label29 through four dot patterns: "..." becomes no dots, then one, two and three again;
''' any other text is left unchanged.
''' </summary>
Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup

   If Label29.Text = "CRUNCHING DATA ..." Then
   Label29.Text = "CRUNCHING DATA    " 
 ElseIf Label29.Text = "CRUNCHING DATA    " Then
   Label29.Text = "CRUNCHING DATA .  " 
 ElseIf    Label29.Text = "CRUNCHING DATA .  " Then
   Label29.Text = "CRUNCHING DATA .. "
 ElseIf Label29.Text = "CRUNCHING DATA .. " Then  
   Label29.Text = "CRUNCHING DATA ..."
   End If
   Application.DoEvents()  
End Sub

''' <summary>
''' Presets the frequency to 8601600, which TextBox1_TextChanged shows as 525.0000 MHz, and selects
''' the first bandwidth entry.
''' </summary>
Private Sub Button_set_Click(sender As Object, e As EventArgs) Handles Button_set.Click
TextBox1.Text = "8601600"
ComboBox1.SelectedIndex = 0
End Sub


''' <summary>
''' One-shot: started by the '}' report, it stops itself and clicks Button_read so the settings are
''' read once the startup chain has finished.
''' </summary>
Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
Timer3.Stop() 
Button_read.Enabled = True
Button_read.PerformClick()
Application.DoEvents()  
End Sub
End Class
