''' <summary>
''' A plain data holder with public fields and no validation. Unset dates stay at Date.MinValue and
''' unset numbers stay at zero.
''' </summary>
Public Class clientUserCls
    Public RowGUID As String '行GUID
    Public PassID As Long '通行证
    Public UserID As Long '用户ID
    Public GUserID As Long   '群内编号
    Public Sex As Integer  '性别
    Public IsSSE As Integer   '会员证书
    Public UserStar As Integer  '人气
    Public Birthday As Date    '出生日期
    Public PetName As String  '昵称
    Public UserFace As String  '头像
    Public sTips As String  'TIPS
    Public IDCardName As String   '真实姓名
    Public UserMail As String  '电子邮件
    Public UserMobile As String   '手机号
    Public UserTel As String   '电话号
    Public UserFax As String   '传真号
    Public UserQQ As String    'QQ
    Public UserWangWang As String  '旺旺
    Public Address As String   '地载
    Public Remark As String    '备注
    Public AddTime As Date '编辑日期
    Public LastTime As Date  '上次更新时间
    Public UnitPrice As Double '单价
End Class
