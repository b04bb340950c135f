''' <summary>
''' Wraps a late-bound COM page-setup object that is created from its ProgID on first use and kept
''' in GridPrintPageSetup. CreatSysMod shows an InstMod dialog keyed "PrintPageSetup" when creation
''' fails, while CheckSysMod just returns False. PrintSettingSetFun calls the object's PageSetStr
''' only after CreatSysMod succeeds.
''' </summary>
Public Class PrintPageSetupClass
      Dim GridPrintPageSetup
      Function CreatSysMod() As Boolean
            On Error GoTo L0
            If GridPrintPageSetup Is Nothing Then GridPrintPageSetup = CreateObject("gwPrintPageSetup.ClassPageSetup")
            Return True
L0:
            Dim frmSysMod = New InstMod
            With frmSysMod : .InstModKey = "PrintPageSetup" : .ShowDialog() : End With
            Return False
      End Function
      Function CheckSysMod()
            On Error GoTo L0
            If GridPrintPageSetup Is Nothing Then GridPrintPageSetup = CreateObject("gwPrintPageSetup.ClassPageSetup")
            Return True
L0:
            Return False
      End Function
      Function PrintSettingSetFun(ByVal ePage As String)
            If CreatSysMod() Then
                  ' For example, ePage "Orders" gives the key "PrintCfg_Grid_Orders", which is
                  ' passed along with the settings file and the startup folder.
                  Dim SortKey As String = "PrintCfg_Grid_" & ePage
                  With GridPrintPageSetup
                        .PageSetStr(Settings.UserSoftPrintSetting.File, Application.StartupPath, SortKey)
                  End With
            End If
      End Function
End Class
