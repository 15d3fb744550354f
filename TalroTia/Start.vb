Imports System.Globalization
Imports System.Threading

''' <summary>
''' The program's start: reads the connections (or lets frm_ManageDB set them up), logs the user
''' in, runs the licence check and opens the main window.
''' </summary>
Module Start

    ''' <summary>The licence file that Globals.Check_Sn reads, beside the exe.</summary>
    Public Const Licence_File As String = "\TalroTia.lic"

    ''' <summary>The update database (Access) whose scripts frm_ManageDB runs, beside the exe.</summary>
    Public Const Update_File As String = "\TalroTia_Update.mdb"

    Public Sub Main()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("el-GR")
        Application.EnableVisualStyles()
        ' OleDb is used only when an update database is there.
        If IO.File.Exists(Application.StartupPath & Update_File) Then
            DAL.Globals.Update_ConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & Update_File
        End If
        Try
            DAL.Globals.Read_ConnStrings()
        Catch ex As Exception
            MessageBox.Show(ex.Message, DAL.Globals.Application_Name)
        End Try
        If Not DAL.Globals.App_ConStrings.ContainsKey("TalroTia") Then
            Application.Run(New frm_ManageDB)
            If Not DAL.Globals.App_ConStrings.ContainsKey("TalroTia") Then Exit Sub
        End If
        If New frm_Login().ShowDialog() <> DialogResult.OK Then Exit Sub
        Check_Licence()
        Application.Run(New frm_Main)
    End Sub

    ''' <summary>Demo mode unless the licence file holds the municipality's serial for this version.</summary>
    Public Sub Check_Licence()
        Dim sn As String = "" & DAL.Load_Data.LoadAll_OTA_Params().Ota_Name
        DAL.Globals.Mode_Demo = DAL.Globals.Check_Sn(sn, Application.ProductVersion, Application.StartupPath & Licence_File) <> 2222
    End Sub

End Module
