' Shows a welcome page of setup steps as a child window inside the main frame sFrame, with links
' that open the frame's own commands. On load it attaches to sFrame, adds a page tab keyed by its
' Tag, plays the entrance effect, fills captions and fonts through LoadFrmLanguage, and shows a
' background image from the startup folder if one exists. Each link handler forwards to a menu or
' toolbar item on sFrame through PerformClick, so the page adds no logic of its own. On closing it
' plays the exit effect, removes its tab using the same Tag, and releases the background image.
Imports CyteVelSysMod.WinNet.SysNetMod
Imports CyteVelSysMod.WinNet.SysNetMod.ErrMsgLogNet
Imports CyteVelSysMod.WinNet.SysNetMod.FileNet
Imports CyteVelSysMod.WinNet.SysNetMod.SysLanguageNet
Public Class Welcome

    ''' <summary>
    ''' Me.Tag must hold the same value here and in Form_Closing, because it is the key passed to
    ''' both AddPageTabItem and DelPageTabItem.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''''''''''''''''''''''''''''''''''''''''    
        '绑定载体主窗口
        Me.MdiParent = sFrame
        ''''''''''''''''''''''''''''''''''''''''
        '将此窗体添加到page-TAB
        sFrame.AddPageTabItem(Me.Tag, GetLanguageData("naviT", "/Root/sFrm/Welcome"))
        ''''''''''''''''''''''''''''''''''''''''
        '窗体特效应用
        SysNet.FormEffect(Me, "in", Settings.SoftLocationSetting.FrmEffect)
        '窗体多语言加载
        Call LoadFrmLanguage()
        ''''''''''''''''''''''''''''''''''''''''
        '聚焦位置设定
        Me.ActiveControl = LabelStep1
        '设定背景图片
        Dim ImagesPath As String = Application.StartupPath + "/images/WelcomeBackgroundImage.png"
        ' The image is optional. If the file is missing, the panel keeps whatever background it
        ' already had.
        If IO.File.Exists(ImagesPath) Then
            With frmPanel
                ' Bitmap.FromFile keeps the file open until the image is disposed, which
                ' Form_Closing does.
                .BackgroundImage = Bitmap.FromFile(ImagesPath)
                ' Zoom scales the picture to fit the panel and keeps its aspect ratio.
                .BackgroundImageLayout = ImageLayout.Zoom
            End With
        End If
        ''''''''''''''''''''''''''''''''''''''''
        LabelAccBoxChnl.Left = LabelAccBoxBook.Left + LabelAccBoxBook.Width + 20
        ' This and the line above run after LoadFrmLanguage, so each width read here belongs to
        ' the translated caption and font. For example, if LabelAddAccBox has Left 100 and Width
        ' 80, LabelAddAccBoxT goes to Left 200.
        LabelAddAccBoxT.Left = LabelAddAccBox.Left + LabelAddAccBox.Width + 20
    End Sub
    ''' <summary>
    ''' Each label takes its text from GetLanguageData and its font from SetObjFontGUI, and both
    ''' calls use the same node path. Link captions read the "Caption" attribute and tip labels read
    ''' "text". Calling this again does not recompute the Left positions set in Form_Load.
    ''' </summary>
    Public Sub LoadFrmLanguage()
        ' The window title comes from the page's root node. The tab text in Form_Load comes from
        ' the "naviT" attribute of that same node.
        Me.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome")
        '
        Me.LabelStep1.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/Step.1")
        ' Steps 1 to 4 are plain headings, and each pairs a caption with a font from the matching
        ' Step node.
        SetObjFontGUI(Me.LabelStep1, "/Root/sFrm/Welcome/Step.1")
        Me.LabelStep2.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/Step.2")
        SetObjFontGUI(Me.LabelStep2, "/Root/sFrm/Welcome/Step.2")
        Me.LabelStep3.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/Step.3")
        SetObjFontGUI(Me.LabelStep3, "/Root/sFrm/Welcome/Step.3")
        Me.LabelStep4.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/Step.4")
        SetObjFontGUI(Me.LabelStep4, "/Root/sFrm/Welcome/Step.4")
        '
        Me.LabelStep4Tip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/Step.4/Tip")
        SetObjFontGUI(Me.LabelStep4Tip, "/Root/sFrm/Welcome/Step.4/Tip")
        '
        Me.LabelAddAccBox.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/AddAccBox")
        ' LabelAddAccBoxT is the label that Form_Load places just after this one, 20 pixels to its
        ' right.
        SetObjFontGUI(Me.LabelAddAccBox, "/Root/sFrm/Welcome/AddAccBox")
        Me.LabelAddAccBoxT.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/AddAccBox/T")
        SetObjFontGUI(Me.LabelAddAccBoxT, "/Root/sFrm/Welcome/AddAccBox/T")
        Me.LabelAddAccBoxTip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/AddAccBox/Tip")
        SetObjFontGUI(Me.LabelAddAccBoxTip, "/Root/sFrm/Welcome/AddAccBox/Tip")
        '
        Me.LabelAddAccRow.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/AddAccRow")
        SetObjFontGUI(Me.LabelAddAccRow, "/Root/sFrm/Welcome/AddAccRow")
        Me.LabelAddAccRowTip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/AddAccRow/Tip")
        SetObjFontGUI(Me.LabelAddAccRowTip, "/Root/sFrm/Welcome/AddAccRow/Tip")
        '
        Me.LabelShowAccRow.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/ShowAccRow")
        SetObjFontGUI(Me.LabelShowAccRow, "/Root/sFrm/Welcome/ShowAccRow")
        Me.LabelShowAccRowTip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/ShowAccRow/Tip")
        SetObjFontGUI(Me.LabelShowAccRowTip, "/Root/sFrm/Welcome/ShowAccRow/Tip")
        '
        Me.LabelAccBoxBook.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/BookChnl/Book")
        ' Book and Chnl share the BookChnl node and one tip. Form_Load places Chnl right after
        ' Book.
        SetObjFontGUI(Me.LabelAccBoxBook, "/Root/sFrm/Welcome/BookChnl/Book")
        Me.LabelAccBoxChnl.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/BookChnl/Chnl")
        SetObjFontGUI(Me.LabelAccBoxChnl, "/Root/sFrm/Welcome/BookChnl/Chnl")
        Me.LabelAccBoxBookChnlTip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/BookChnl/Tip")
        SetObjFontGUI(Me.LabelAccBoxBookChnlTip, "/Root/sFrm/Welcome/BookChnl/Tip")
        '
        Me.LabelUser.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/User")
        SetObjFontGUI(Me.LabelUser, "/Root/sFrm/Welcome/User")
        Me.LabelUserTip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/User/Tip")
        SetObjFontGUI(Me.LabelUserTip, "/Root/sFrm/Welcome/User/Tip")
        '
        Me.LabelBank.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/Bank")
        SetObjFontGUI(Me.LabelBank, "/Root/sFrm/Welcome/Bank")
        Me.LabelBankTip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/Bank/Tip")
        SetObjFontGUI(Me.LabelBankTip, "/Root/sFrm/Welcome/Bank/Tip")
        '
        Me.LabelAccCourse.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/Course")
        SetObjFontGUI(Me.LabelAccCourse, "/Root/sFrm/Welcome/Course")
        Me.LabelAccCourseTip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/Course/Tip")
        SetObjFontGUI(Me.LabelAccCourseTip, "/Root/sFrm/Welcome/Course/Tip")
        '
        Me.LabelAccTypeInC.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/AccInC")
        SetObjFontGUI(Me.LabelAccTypeInC, "/Root/sFrm/Welcome/AccInC")
        Me.LabelAccTypeInCTip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/AccInC/Tip")
        SetObjFontGUI(Me.LabelAccTypeInCTip, "/Root/sFrm/Welcome/AccInC/Tip")
        '
        Me.LabelAccTypeOutC.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/AccOutC")
        SetObjFontGUI(Me.LabelAccTypeOutC, "/Root/sFrm/Welcome/AccOutC")
        Me.LabelAccTypeOutCTip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/AccOutC/Tip")
        SetObjFontGUI(Me.LabelAccTypeOutCTip, "/Root/sFrm/Welcome/AccOutC/Tip")
        '
        Me.LabelAccTypeHandler.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/AccHandler")
        SetObjFontGUI(Me.LabelAccTypeHandler, "/Root/sFrm/Welcome/AccHandler")
        Me.LabelAccTypeHandlerTip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/AccHandler/Tip")
        SetObjFontGUI(Me.LabelAccTypeHandlerTip, "/Root/sFrm/Welcome/AccHandler/Tip")
        '
        Me.LabelAccTypepayType.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/AccpayType")
        SetObjFontGUI(Me.LabelAccTypepayType, "/Root/sFrm/Welcome/AccpayType")
        Me.LabelAccTypepayTypeTip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/AccpayType/Tip")
        SetObjFontGUI(Me.LabelAccTypepayTypeTip, "/Root/sFrm/Welcome/AccpayType/Tip")
        '
        Me.LabelAccTypeVoucher.Text = GetLanguageData("Caption", "/Root/sFrm/Welcome/AccVoucher")
        SetObjFontGUI(Me.LabelAccTypeVoucher, "/Root/sFrm/Welcome/AccVoucher")
        Me.LabelAccTypeVoucherTip.Text = GetLanguageData("text", "/Root/sFrm/Welcome/AccVoucher/Tip")
        ' A new entry here needs both node paths in the language data, plus a LinkClicked handler
        ' below if the label is a link.
        SetObjFontGUI(Me.LabelAccTypeVoucherTip, "/Root/sFrm/Welcome/AccVoucher/Tip")
    End Sub
    ''' <summary>
    ''' The exit effect runs before the tab is removed, using the same effect setting as the
    ''' entrance.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SysNet.FormEffect(Me, "out", Settings.SoftLocationSetting.FrmEffect)
        '删除page-tab项
        sFrame.DelPageTabItem(Me.Tag)
        ' The image is detached from the panel before it is disposed, so the panel never keeps a
        ' reference to a disposed image. It also lets go of the file opened in Form_Load.
        Dim BgImage As Image = frmPanel.BackgroundImage
        ' This is Nothing when no background file was found at load time, so there is nothing to
        ' release.
        If BgImage IsNot Nothing Then
            frmPanel.BackgroundImage = Nothing
            BgImage.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Each link runs the matching sFrame item through PerformClick, which raises that item's Click
    ''' handlers as if the user had clicked it. The item must exist on sFrame under this name.
    ''' </summary>
    Private Sub LabelAddAccBox_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelAddAccBox.LinkClicked
        sFrame.HeadMenuAccBoxAdd.PerformClick()
    End Sub

    ''' <summary>
    ''' This opens a new row through the toolbar button, not a header menu entry.
    ''' </summary>
    Private Sub LabelAddAccRow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelAddAccRow.LinkClicked
        sFrame.ToolNewAccAcc.PerformClick()
    End Sub

    ''' <summary>
    ''' User management opens through the client management menu item.
    ''' </summary>
    Private Sub LabelUser_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelUser.LinkClicked
        sFrame.HeadMenuClientManage.PerformClick()
    End Sub

    ''' <summary>
    ''' Bank management maps to the bank management menu entry.
    ''' </summary>
    Private Sub LabelBank_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelBank.LinkClicked
        sFrame.HeadMenuAccBankManage.PerformClick()
    End Sub

    ''' <summary>
    ''' Income and expense types each have their own menu entry.
    ''' </summary>
    Private Sub LabelAccTypeInC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelAccTypeInC.LinkClicked
        sFrame.HeadMenuAccTypeInCManage.PerformClick()
    End Sub

    Private Sub LabelAccTypeOutC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelAccTypeOutC.LinkClicked
        sFrame.HeadMenuAccTypeOutCManage.PerformClick()
    End Sub

    ''' <summary>
    ''' Handler, pay type and voucher types follow the same pattern, one menu entry per type.
    ''' </summary>
    Private Sub LabelAccTypeHandler_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelAccTypeHandler.LinkClicked
        sFrame.HeadMenuAccTypeHandlerManage.PerformClick()
    End Sub

    Private Sub LabelAccTypepayType_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelAccTypepayType.LinkClicked
        sFrame.HeadMenuAccTypepayTypeManage.PerformClick()
    End Sub

    Private Sub LabelAccTypeVoucher_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelAccTypeVoucher.LinkClicked
        sFrame.HeadMenuAccTypeVoucherManage.PerformClick()
    End Sub

    ''' <summary>
    ''' Course management maps to HeadMenuAccCourse.
    ''' </summary>
    Private Sub LabelAccCourse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelAccCourse.LinkClicked
        sFrame.HeadMenuAccCourse.PerformClick()
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to LabelShowAccRow through the Handles clause.
    ''' Renaming the label means updating that clause.
    ''' </summary>
    Private Sub LabelReadAccRow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LabelShowAccRow.LinkClicked
        sFrame.HeadMenuAccAccRowManage.PerformClick()
    End Sub
End Class
