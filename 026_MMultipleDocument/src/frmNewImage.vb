' A dialog for choosing a new image's width, height and band count. The caller sets the size with
' SetSizeX/SetSizeY before showing the form, which also makes it the digitizer size, then reads
' the GetSize and GetNumberOfBands results afterwards. Preset radio buttons go through
' DefaultRadioHandler, which fills read-only edit boxes. The custom radio button unlocks the boxes
' and restores the last typed custom size. OK parses the boxes into the stored size, so their text
' decides the result.
Option Strict Off
Option Explicit On
Public Class frmNewImage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Size handed back to the caller; the size-radio handlers change it and OK overwrites it from
    ''' the edit boxes.
    ''' </summary>
    Private m_SizeX As Integer = 640
    Private m_SizeY As Integer = 480
    Private m_DigitizerSizeX As Integer = 640
    Private m_DigitizerSizeY As Integer = 480
    ''' <summary>
    ''' Last custom size, starting at 640x480 and saved by DefaultRadioHandler when the user leaves
    ''' custom mode.
    ''' </summary>
    Private m_CustomSizeX As Integer = 640
    Private m_CustomSizeY As Integer = 480
    ''' <summary>
    ''' True while the custom radio button is active, which lets leaving it save the typed values
    ''' exactly once.
    ''' </summary>
    Private m_CustomSize As Boolean = False
    ' Return image X size
    '==========================================
    Function GetSizeX() As Integer
        GetSizeX = m_SizeX
    End Function

    ' Set image X size
    '==========================================
    Sub SetSizeX(ByVal SizeX As Integer)
        m_SizeX = SizeX
        ' Also updates the digitizer size, so call this before the form loads to have Load show
        ' the value.
        m_DigitizerSizeX = SizeX
    End Sub

    ' Return image Y size
    '==========================================
    Function GetSizeY() As Integer
        GetSizeY = m_SizeY
    End Function

    ' Set image Y size
    '==========================================
    Sub SetSizeY(ByVal SizeY As Integer)
        m_SizeY = SizeY
        m_DigitizerSizeY = SizeY
    End Sub

    ' Return the number of bands
    '==========================================
    Function GetNumberOfBands() As Integer
        ' Any other index, such as -1 when nothing is selected, leaves the function's default
        ' return of 0.
        If cbNumberOfBands.SelectedIndex = 0 Then
            GetNumberOfBands = 1
        ElseIf cbNumberOfBands.SelectedIndex = 1 Then
            GetNumberOfBands = 3
        End If
    End Function

    ' Set the number of bands
    '==========================================
    Sub SetNumberOfBands(ByVal NumberOfBands As Integer)
        ' Every value other than 1 selects the three-band entry, so passing 4 shows 3 bands.
        If NumberOfBands = 1 Then
            cbNumberOfBands.SelectedIndex = 0
        Else
            cbNumberOfBands.SelectedIndex = 1
        End If
    End Sub

    '---------------------------------------------------------------

    ' Form is being loaded
    '==========================================
    Private Sub frmNewImage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Each load starts in digitizer-size mode with locked boxes, whatever mode was active
        ' before.
        radioDigitizerSize.Checked = True
        editImageWidth.Text = m_DigitizerSizeX.ToString
        editImageHeight.Text = m_DigitizerSizeY.ToString
        UpdateImageSizeEditBoxes(False)
    End Sub

    ' OK button
    '==========================================
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Convert.ToInt32 throws a FormatException on non-numeric text such as "abc", since
        ' nothing validates the boxes first.
        m_SizeX = Convert.ToInt32(editImageWidth.Text)
        m_SizeY = Convert.ToInt32(editImageHeight.Text)
    End Sub

    ' Custom radio button
    '==========================================
    Private Sub radioCustom_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radioCustom.Click
        ' Clicking the already active custom button again must not reload the saved size over what
        ' the user has typed.
        If m_CustomSize Then Exit Sub
        ' Called with the default argument of True, this unlocks the boxes for typing.
        UpdateImageSizeEditBoxes()
        m_CustomSize = True
        m_SizeX = m_CustomSizeX
        m_SizeY = m_CustomSizeY
        editImageWidth.Text = m_SizeX.ToString
        editImageHeight.Text = m_SizeY.ToString
    End Sub

    ' Digitizer size radio button
    '==========================================
    Private Sub radioDigitizerSize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radioDigitizerSize.Click
        ' Uses the size last passed to the setters, which is 640x480 if they were never called.
        DefaultRadioHandler(m_DigitizerSizeX, m_DigitizerSizeY)
    End Sub

    ' Different size radio buttons
    '==========================================
    Private Sub radio512x512_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radio512x512.Click
        DefaultRadioHandler(512, 512)
    End Sub
    Private Sub radio640x480_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radio640x480.Click
        DefaultRadioHandler(640, 480)
    End Sub
    Private Sub radio768x576_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radio768x576.Click
        DefaultRadioHandler(768, 576)
    End Sub
    Private Sub radio800x600_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radio800x600.Click
        DefaultRadioHandler(800, 600)
    End Sub
    Private Sub radio1024x768_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radio1024x768.Click
        DefaultRadioHandler(1024, 768)
    End Sub
    Private Sub radio1024x1024_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radio1024x1024.Click
        DefaultRadioHandler(1024, 1024)
    End Sub
    Private Sub radio1280x1024_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radio1280x1024.Click
        DefaultRadioHandler(1280, 1024)
    End Sub
    Private Sub radio1600x1200_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radio1600x1200.Click
        DefaultRadioHandler(1600, 1200)
    End Sub

    ' Default radio button handler
    '==========================================
    Private Sub DefaultRadioHandler(ByVal SizeX As Integer, ByVal SizeY As Integer)
        UpdateImageSizeEditBoxes(False)
        ' Leaving custom mode saves the typed size. TryParse keeps the earlier value for each box
        ' that fails to parse, so "12a" leaves the previous width in place.
        If (m_CustomSize) Then
            Dim typedX As Integer
            Dim typedY As Integer
            If Integer.TryParse(editImageWidth.Text, typedX) Then m_CustomSizeX = typedX
            If Integer.TryParse(editImageHeight.Text, typedY) Then m_CustomSizeY = typedY
            m_CustomSize = False
        End If
        m_SizeX = SizeX
        m_SizeY = SizeY
        editImageWidth.Text = m_SizeX.ToString
        editImageHeight.Text = m_SizeY.ToString
    End Sub

    ' Enables or disables image size edit boxes
    '==========================================
    Private Sub UpdateImageSizeEditBoxes(Optional ByVal bEnable As Boolean = True)
        ' Setting both Enabled and ReadOnly keeps the boxes uneditable whenever they are locked.
        editImageWidth.Enabled = bEnable
        editImageHeight.Enabled = bEnable
        editImageWidth.ReadOnly = Not bEnable
        editImageHeight.ReadOnly = Not bEnable
    End Sub

End Class
