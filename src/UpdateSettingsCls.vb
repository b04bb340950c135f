Imports SysPublicMod

''' <summary>
''' Fetches a base XML document, reads from it the address of a settings document, downloads that
''' document, and installs it as the local settings file when its edition is newer than the stored
''' one or when the check is skipped. Control runs through one routine: two downloads and parses, a
''' three-part edition comparison, an optional yes/no prompt, then a save and reload of settings. A
''' second, optional comparison against the software edition may trigger the help menu's
''' online-update command. Any runtime error jumps to the final label, which only pumps pending
''' window messages.
''' </summary>
Public Class UpdateSettingsCls
	'更新XML資料..................................
	''//IsShowErr   " ":顯示錯誤訊息 "hiddenerr": 隱藏錯誤訊息
	Sub UpdateXml(IsShowErr, IsNoCheckEditNumb, IsShowNewMsg, IsShowDownStatus, IsCheckSoftEdit, SoftUpdateIsShowErr)
		' Network failures and missing edition parts raise errors, and these land here, silently
		' skipping the remaining steps.
		On Error GoTo UpdateXmlErr
		Dim minEdition, DownXML As Object
		Dim Result As String
		Dim urlWebClient As New System.Net.WebClient()
		urlWebClient.Encoding = System.Text.Encoding.UTF8
		urlWebClient.Headers.Add("user-agent", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR 1.0.3705;)")
		Dim IsErr, DownMsg, DownEdition As Object
		Dim Temp, BaseJsLoadFN As String
		Dim Tmp(), Tmp2(), SoftTmp(), SoftTmp2() As String
		Dim doc, BaseJsDoc As Object
		Dim IsSure, IsNewSoft As Boolean

		BaseJsLoadFN = urlWebClient.DownloadString("http://updates.example/DayAccount/Base/Settings.xml")

		''//建立XML文件............................
		doc = SysXml.CreateXmlDoc()
		doc.async = False
		Result = ""
		' A base document that fails to parse ends the routine without any message, whatever
		' IsShowErr says.
		If doc.loadXML(BaseJsLoadFN) = False Then
			doc = Nothing
			Exit Sub
		End If
		Result = SysXml.GetXmlDocData(doc, "url", "/Root/Base/Settings/Down")

		If IsBlank(Result) Then
			Exit Sub
		End If

		' The same doc object is reused to hold the downloaded settings document, and Temp keeps
		' its raw text for saving later.
		Temp = urlWebClient.DownloadString(Result)

		If doc.loadXML(Temp) = False Then
			doc = Nothing
			If LCase(IsShowErr) <> "hiddenerr" Then
				MsgBox(GetLanguageData("text", "/Root/Molds/UpgradeSettings/Msg/Err.0"), vbInformation, GetLanguageData("t", "/Root/Molds/UpgradeSettings/Msg/Err.0"))
			End If
			Exit Sub
		End If

		minEdition = SysXml.GetXmlDocData(doc, "text", "/Root/sSys/Settings/Edition")
		DownXML = SysXml.GetXmlDocData(doc, "text", "/Root/sSys/Settings/Down")
		DownEdition = SysXml.GetXmlDocData(doc, "text", "/Root/sSys/Soft/Edition")

		IsErr = False

		' Any value that converts to True skips the comparison and forces the update path.
		If Trim(LCase(IsNoCheckEditNumb)) Then
			IsErr = True
		Else
			' Major, minor and patch are compared in order. For example, remote 2.3.1 against
			' local 2.3.0 has equal majors and equal minors, and 1 > 0 sets IsErr. Equal editions
			' leave IsErr False, so the Err.1 message is shown.
			Tmp = Split(minEdition, ".")
			Tmp2 = Split(Settings.GetSysSettingsData("text", "/Root/sSys/Settings/Edition"), ".")

			If Int(Tmp(0)) > Int(Tmp2(0)) Then
				IsErr = True

			ElseIf Int(Tmp(0)) = Int(Tmp2(0)) Then
				If Int(Tmp(1)) > Int(Tmp2(1)) Then
					IsErr = True

				ElseIf Int(Tmp(1)) = Int(Tmp2(1)) Then

					If Int(Tmp(2)) > Int(Tmp2(2)) Then
						IsErr = True
					End If
				End If
			End If
		End If

		If IsErr = True Then
			IsSure = False
			' Without a Down text there is nothing to show in the prompt, so the update proceeds
			' without asking.
			If IsBlank(DownXML) = False Then
				If IsShowNewMsg = True Then
					DownMsg = MsgBox(GetLanguageData("text", "/Root/Molds/UpgradeSettings/Msg/Confirm.1") & vbCrLf & _
								 GetLanguageData("t2", "/Root/Molds/UpgradeSettings/Msg/Confirm.1") & vbCrLf & _
								 DownXML & vbCrLf, vbYesNo + vbInformation, GetLanguageData("t", "/Root/Molds/UpgradeSettings/Msg/Confirm.1"))

					If DownMsg = vbYes Then
						IsSure = True
					End If

				Else
					IsSure = True
				End If
			Else
				IsSure = True
			End If

			''//同意下.........................
			If IsSure = True Then
				BaseJsDoc = SysXml.CreateXmlDoc()
				BaseJsDoc.async = False
				If BaseJsDoc.loadXML(Temp) = True Then
					' The file is saved only when it carries the FileEnd "end" marker, so a
					' document without that marker is not written.
					If LCase(SysXml.GetXmlDocData(BaseJsDoc, "text", "/Root/FileEnd")) = "end" Then
						sysFile.SaveStreamFile("utf-8", Settings.SoftBinSettings.File, Temp)

						' Reloading after the save keeps the in-memory settings in step with the
						' new file.
						Settings.SoftBinSettingsFileLoad()

						If IsShowDownStatus = True Then
							MsgBox(GetLanguageData("text", "/Root/Molds/UpgradeSettings/Msg/Ok"), vbInformation, GetLanguageData("t", "/Root/Molds/UpgradeSettings/Msg/Ok"))
						End If
					End If
				End If
			End If

		Else
			If LCase(IsShowErr) <> "hiddenerr" Then
				MsgBox(GetLanguageData("text", "/Root/Molds/UpgradeSettings/Msg/Err.1"), vbInformation, GetLanguageData("t", "/Root/Molds/UpgradeSettings/Msg/Err.1"))
			End If
		End If

		' This default matters only when IsCheckSoftEdit is non-zero: 1 compares editions, 2
		' always triggers the update.
		IsNewSoft = True

		If IsCheckSoftEdit <> 0 Then
			If IsCheckSoftEdit = 1 Then
				' Appending "..." guarantees at least three parts after the split. For example,
				' "5" becomes {"5","","",""}.
				SoftTmp = Split(SoftEdition() & "...", ".")
				SoftTmp2 = Split(DownEdition, ".")

				IsNewSoft = False

				If Int(SoftTmp2(0)) > Int(BitValue(SoftTmp(0))) Then
					IsNewSoft = True

				ElseIf Int(SoftTmp2(0)) = Int(BitValue(SoftTmp(0))) Then

					If Int(SoftTmp2(1)) > Int(BitValue(SoftTmp(1))) Then
						IsNewSoft = True

					ElseIf Int(SoftTmp2(1)) = Int(BitValue(SoftTmp(1))) Then

						If Int(SoftTmp2(2)) > Int(BitValue(SoftTmp(2))) Then
							IsNewSoft = True
						End If
					End If
				End If

			ElseIf IsCheckSoftEdit = 2 Then
				IsNewSoft = True
			End If

			If IsNewSoft Then
				sFrame.HelpMenuOnlineUpdate.PerformClick()
			End If
		End If
UpdateXmlErr:
		' This line is reached both after a normal finish and after an error.
		Application.DoEvents()
	End Sub

End Class
