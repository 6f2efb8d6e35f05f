Imports BootLoaderHID

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called by OpenDevice on a board it has just opened. A board in application mode returns
    ''' True and the open goes on. A board in its bootloader gets the firmware file named in
    ''' TextBoxEncFname; its slot is released, and after a verified download DeviceToReopen lets
    ''' auto-connect open it again once it is back in application mode.
    ''' </summary>
    Private Function HandleBootLoaderState(ByVal DeviceIndex As Integer) As Boolean
        Dim BLI As New BootLoaderIF(mHidComm(DeviceIndex), FlashBlockSize)
        If Not BLI.IsBootLoader() Then Return True

        AddHandler BLI.DataChanged, AddressOf BLI_DataChanged
        AddHandler BLI.WriteProccess, AddressOf BLI_WriteProccess
        lstLog.Items.Add("Instance " & (DeviceIndex + 1).ToString & " is in its bootloader.")
        If BLI.Download(TextBoxEncFname.Text) Then DeviceToReopen = mHidComm(DeviceIndex).UniqueID
        mHidComm(DeviceIndex).Dispose()
        mHidComm(DeviceIndex) = Nothing
        Return False
    End Function

End Class
