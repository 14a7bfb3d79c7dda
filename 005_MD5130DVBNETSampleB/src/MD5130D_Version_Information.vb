''' <summary>
''' When the form is shown, it displays the application version and, only if the main form's
''' gUnit(1) has a non-empty Id, that unit's "Id: name" and version; otherwise both unit labels are
''' blanked.
''' </summary>
Public Class MD5130D_Version_Information

    '**********************************************************************************
    'version情報
    Private Sub MD5130D_Version_Information_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        LblApplicationVersion.Text = My.Application.Info.Version.ToString

        If MD5130D_AP_Sample_main.gUnit(1).Id <> "" Then
            Screen_No1_Unit_Name.Text = MD5130D_AP_Sample_main.gUnit(1).Id + ": " + MD5130D_AP_Sample_main.gUnit(1).UnitName
            Unit1_Version.Text = MD5130D_AP_Sample_main.gUnit(1).Version
        Else
            Screen_No1_Unit_Name.Text = ""
            Unit1_Version.Text = ""
        End If
    End Sub

End Class
