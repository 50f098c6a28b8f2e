' Stand-in for the USB HID library (a Windows DLL, not to be had here) through which the form talks
' to its tracker: only the calls that the form makes. It hands the stand-in tracker's events to the
' form on the form's own thread: OnPlugged then OnChanged, OnRead for each input report while read
' notify is on, and OnUnplugged.
Imports System.Runtime.CompilerServices

Namespace UsbHid

    Public Module HidInterface
        Private Const TrackerHandle As Integer = 1
        Private Const TrackerVendorID As Integer = &H1781
        Private Const TrackerProductID As Integer = &H7EF
        Private host As Object
        Private device As Tracker
        Private readNotify As Boolean
        Private report As Byte()

        Public Sub ConnectToHID(form As Control)
            host = form
            device = New Tracker(AddressOf Send, AddressOf Plug)
            device.Start()
        End Sub

        Public Sub DisconnectFromHID()
            If device IsNot Nothing Then device.Stop()
            device = Nothing
        End Sub

        Public Function hidGetHandle(vendorID As Integer, productID As Integer) As Integer
            If device IsNot Nothing AndAlso device.Plugged AndAlso vendorID = TrackerVendorID AndAlso productID = TrackerProductID Then Return TrackerHandle
            Return 0
        End Function

        Public Function hidGetVendorID(handle As Integer) As Integer
            Return If(handle = TrackerHandle, TrackerVendorID, 0)
        End Function

        Public Function hidGetProductID(handle As Integer) As Integer
            Return If(handle = TrackerHandle, TrackerProductID, 0)
        End Function

        Public Sub hidSetReadNotify(handle As Integer, value As Boolean)
            If handle = TrackerHandle Then readNotify = value
        End Sub

        ' Copies the waiting 65-byte input report into the buffer that starts at first.
        Public Function hidRead(handle As Integer, ByRef first As Byte) As Boolean
            If report Is Nothing OrElse handle <> TrackerHandle Then Return False
            Unsafe.CopyBlock(first, report(0), CUInt(report.Length))
            report = Nothing
            Return True
        End Function

        ' Hands byte 1 of the 65-byte output report that starts at first to the tracker.
        Public Function hidWriteEx(vendorID As Integer, productID As Integer, ByRef first As Byte) As Boolean
            If hidGetHandle(vendorID, productID) = 0 Then Return False
            Dim output(64) As Byte
            Unsafe.CopyBlock(output(0), first, CUInt(output.Length))
            device.Receive(output(1))
            Return True
        End Function

        ' One input report for each 64 bytes of the text, after the report id 0.
        Private Sub Send(text As String)
            For start As Integer = 0 To text.Length - 1 Step 64
                Dim input(64) As Byte
                Global.System.Text.Encoding.ASCII.GetBytes(text, start, Math.Min(64, text.Length - start), input, 1)
                Post(Sub()
                         If Not readNotify Then Return
                         report = input
                         host.OnRead(TrackerHandle)
                     End Sub)
            Next
        End Sub

        Private Sub Plug(plugged As Boolean)
            If plugged Then
                Post(Sub()
                         host.OnPlugged(TrackerHandle)
                         host.OnChanged()
                     End Sub)
            Else
                Post(Sub() host.OnUnplugged(TrackerHandle))
            End If
        End Sub

        ' Runs the call on the form's thread, unless the tracker has been disconnected by then.
        Private Sub Post(callback As Action)
            Dim sender As Tracker = device
            host.BeginInvoke(New MethodInvoker(Sub() If device Is sender Then callback()))
        End Sub
    End Module

End Namespace
