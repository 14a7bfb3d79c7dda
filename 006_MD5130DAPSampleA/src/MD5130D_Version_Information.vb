''' <summary>
''' Fills the version dialog when it is first shown with the running application's version and with
''' the id, name and version of unit 1 read from the main form's shared unit array.
''' </summary>
Public Class MD5130D_Version_Information

    Private Sub MD5130D_Version_Information_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown


        LblApplicationVersion.Text = My.Application.Info.Version.ToString()

        ' Unit1 表示
        If MD5130D_AP_Sample_main.gUnit(1).Id <> "" Then
            Screen_No1_Unit_Name.Text = MD5130D_AP_Sample_main.gUnit(1).Id + ": " + MD5130D_AP_Sample_main.gUnit(1).UnitName
            Unit1_Version.Text = MD5130D_AP_Sample_main.gUnit(1).Version

        Else
            ' An empty Id means unit 1 has no data, so both labels are blanked instead of showing
            ' just ": ".
            Screen_No1_Unit_Name.Text = ""
            Unit1_Version.Text = ""
        End If
    End Sub

End Class
