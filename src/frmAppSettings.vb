' Copies three on/off options between a Settings object and this form's checkboxes, loading them
' with ReadFromSettings and writing them back with SaveToSettings; a Nothing argument changes
' nothing.
Option Compare Binary
Option Explicit On
Option Strict On

Public Class frmAppSettings

    Public Sub ReadFromSettings(ByVal appSettings As Settings)
        If (appSettings Is Nothing) Then
            Return
        End If

        Me.chkDisplayTime.Checked = appSettings.DisplayTime
        Me.chkAutoClear.Checked = appSettings.AutoClearLog
        Me.chkOverlay.Checked = appSettings.OverlayLabels
    End Sub

    Public Sub SaveToSettings(ByVal appSettings As Settings)
        If (appSettings Is Nothing) Then
            Return
        End If

        ' Uses the same field-to-checkbox pairing as ReadFromSettings, so loading then saving
        ' unchanged boxes keeps the values.
        appSettings.DisplayTime = chkDisplayTime.Checked
        appSettings.AutoClearLog = chkAutoClear.Checked
        appSettings.OverlayLabels = chkOverlay.Checked
    End Sub
End Class
