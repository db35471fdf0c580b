Imports WMPLib
Public Class Form_Main
    Public QURL As String   'url of the WMA
    Public Year As String   'Year to be copied and play
    Public Month As String  'Month to be copied and play
    Public Day As String    'Day to be copied and play
    Private Sub MonthCalendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateSelected
        'Declare Variable name
        Dim strYear As String
        Dim strMonth As String
        Dim strDay As String
        Dim strYearCopy As String
        Dim strYear_1 As String
        Dim strYear_2 As String
        'Assign Year Month Day
        strYear = CStr(MonthCalendar.SelectionStart.Year)
        strMonth = CStr(MonthCalendar.SelectionStart.Month)
        strDay = CStr(MonthCalendar.SelectionStart.Day)
        'Change the format
        'Weekend handle
        If MonthCalendar.SelectionStart.DayOfWeek = DayOfWeek.Saturday Or MonthCalendar.SelectionStart.DayOfWeek = DayOfWeek.Sunday Then
            ' On weekends QURL holds this message rather than an address. The buttons are disabled
            ' so that Load and Download never pass it on, but the text box still shows it.
            QURL = "Please select a weekday and try again."
            'Button Enabled/Desabled Part
            Button_Down.Enabled = False
            Button_Load.Enabled = False
        Else
            ' A string compared with a number is compared as a number here, so "9" < 10 holds and
            ' the month is padded to "09".
            If strMonth < 10 Then
                strMonth = "0" & strMonth
            End If
            If strDay < 10 Then
                strDay = "0" & strDay
            End If
            'Change the year format
            strYear_1 = CStr(strYear Mod 100) '99
            strYear_1 = CStr(strYear_1 \ 10) '9
            strYear_2 = CStr(strYear Mod 10) '9
            ' The year is built from its tens and units digits so that it stays two digits long.
            ' For example, 2012 gives "12" and 2005 gives "05".
            strYearCopy = strYear_1 & strYear_2 '99
            'Combine QURL
            QURL = "mms://vod.phoenixtv.com/" & strYear & "/free/" & strYearCopy & strMonth & strDay & "srx.wma"
            'Button Enabled/Desabled Part
            Button_Down.Enabled = True
            Button_Load.Enabled = True
        End If
        'Assign variable
        Year = strYear
        ' These feed the FlashGet file name. On weekends Month and Day stay unpadded, because
        ' padding happens only in the weekday branch.
        Month = strMonth
        Day = strDay
        TextBox.Text = QURL
    End Sub

    ''' <summary>
    ''' This builds the same address for today's date, so the box and buttons are ready before any
    ''' date is picked.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'QURL initialization
        'Declare Variable name
        Dim strYear As String
        Dim strMonth As String
        Dim strDay As String
        Dim strYearCopy As String
        Dim strYear_1 As String
        Dim strYear_2 As String
        'Assign Year Month Day
        strYear = CStr(MonthCalendar.TodayDate.Year)
        strMonth = CStr(MonthCalendar.TodayDate.Month)
        strDay = CStr(MonthCalendar.TodayDate.Day)
        'Change the format
        'Weekend handle
        If MonthCalendar.TodayDate.DayOfWeek = DayOfWeek.Saturday Or MonthCalendar.SelectionStart.DayOfWeek = DayOfWeek.Sunday Then
            QURL = "Please select a weekday and try again."
            'Button Enabled/Desabled Part
            Button_Down.Enabled = False
            Button_Load.Enabled = False
        Else
            If strMonth < 10 Then
                strMonth = "0" & strMonth
            End If
            If strDay < 10 Then
                strDay = "0" & strDay
            End If
            'Change the year format
            strYear_1 = CStr(strYear Mod 100) '99
            strYear_1 = CStr(strYear_1 \ 10) '9
            strYear_2 = CStr(strYear Mod 10) '9
            strYearCopy = strYear_1 & strYear_2 '99
            'Combine QURL
            QURL = "mms://vod.phoenixtv.com/" & strYear & "/free/" & strYearCopy & strMonth & strDay & "srx.wma"
            'Button Enabled/Desabled Part
            Button_Down.Enabled = True
            Button_Load.Enabled = True
        End If
        ToolTip.SetToolTip(TextBox, "Doubleclick here to copy")
        'Assign variable
        Year = strYear
        Month = strMonth
        Day = strDay
        TextBox.Text = QURL
    End Sub

    Private Sub TextBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.DoubleClick
        Clipboard.SetText(TextBox.Text)
    End Sub

    Private Sub Button_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Open.Click
        'Open local file
        OpenFileDialog.FileName = ""
        ' The player is emptied before the dialog opens, so it stops even if the user cancels.
        AxWindowsMediaPlayer.URL = ""
        OpenFileDialog.ShowDialog()
        If OpenFileDialog.FileName = "" Then
        Else
            AxWindowsMediaPlayer.URL = OpenFileDialog.FileName
        End If
    End Sub

    Private Sub Button_Load_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Load.Click
        AxWindowsMediaPlayer.URL = QURL
    End Sub

    Private Sub Button_Down_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_Down.Click
        'Download part
        Try
            ' Creating the FlashGet COM object throws a COMException when it is not installed.
            ' Only that exception is caught below.
            Dim flashGet As JCCATCHLib.JetCarNetscape
            flashGet = New JCCATCHLib.JetCarNetscapeClass
            'Name the file for download.
            flashGet.AddUrl(QURL, "(" & Year & "年" & Month & "月" & Day & "日)锵锵三人行", "http://referrer.example/")
        Catch myCOMError As System.Runtime.InteropServices.COMException
            'Do handle the exception 
            MessageBox.Show("Please install FlashGet before download.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub Button_Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Info.Click
        'Create an instance of the About Box
        Dim fInfo As New AboutBox
        'Show About Box, then destroy it, as a closed modal form is only hidden
        fInfo.ShowDialog()
        fInfo.Dispose()
    End Sub

    Private Sub AxWindowsMediaPlayer_MediaError(ByVal sender As System.Object, ByVal e As AxWMPLib._WMPOCXEvents_MediaErrorEvent) Handles AxWindowsMediaPlayer.MediaError
        Dim pMediaObject As IWMPMedia2
        Dim pErrorItem As IWMPErrorItem
        Try
            ' The cast throws InvalidCastException when the media object does not support
            ' IWMPMedia2. That is caught below.
            pMediaObject = CType(e.pMediaObject, IWMPMedia2)

            'Retrieve pointer to the error item.
            pErrorItem = pMediaObject.Error

            'Display error information.
            MessageBox.Show("Media error " & Hex(pErrorItem.errorCode) & " in " & pMediaObject.sourceURL, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As System.InvalidCastException
            MessageBox.Show("Player error.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
