' Shows a ListView that can be printed or exported to Excel, each time converting it to a
' DataTable with the "all" option. Loading and closing the form play an "in" or "out" effect
' chosen by the saved form-effect setting.
Imports GatherWealthSysPublicNet
Public Class ViewListView
    '打印事件
    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click

        Dim myPrint As PrintDataTableClass = New PrintDataTableClass(SysListView.ListviewToDataTable(ListView1, "all"), Application.StartupPath)

        ' Saved print settings under the "ViewListView" key are applied before printing.
        PrintDataTableSettingGet(myPrint, "ViewListView")

        With myPrint

            .Print(Settings.UserSoftSettings.AccRowAddDefaultPrintQuietly)
        End With
    End Sub


    '导出所有到EXcel
    Private Sub BtnToExcel_Click(sender As System.Object, e As System.EventArgs) Handles BtnToExcel.Click

        Dim ToExcel As DataToExcelClass

        ToExcel = New DataToExcelClass

        DataToExcelLanguage(ToExcel)

        With ToExcel

            ' Export builds a fresh table, so it reflects the list's current contents.
            .DataTableToExcel(SysListView.ListviewToDataTable(ListView1, "all"))

        End With

    End Sub

    Private Sub ViewListView_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        SysNet.FormEffect(Me, "out", Settings.SoftLocationSetting.FrmEffect)

    End Sub

    Private Sub ViewListView_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        SysNet.FormEffect(Me, "in", Settings.SoftLocationSetting.FrmEffect)

    End Sub
End Class
