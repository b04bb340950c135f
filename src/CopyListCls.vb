Option Explicit On
''' <summary>
''' Copies the items of the account set window's hidden key lists into the same-named lists of
''' an entry form. Subjects come from txtsubjectKeyIn for ys/s and from txtsubjectKeyOut for yz/z.
''' </summary>
Public Class CopyListCls
    Private Sub CopyList(ByVal fromList As ComboBox, ByVal toList As ComboBox)
        toList.Items.Clear()
        For Each eItem As Object In fromList.Items
            toList.Items.Add(eItem)
        Next
    End Sub
    Public Sub CopyCueList(ByVal fromFrm As Object, ByVal toFrm As Object)
        CopyList(fromFrm.txtcueKey, toFrm.txtcueKey)
    End Sub
    Public Sub CopyBookList(ByVal fromFrm As Object, ByVal toFrm As Object)
        CopyList(fromFrm.txtBookKey, toFrm.txtBookKey)
    End Sub
    Public Sub CopyCnlList(ByVal fromFrm As Object, ByVal toFrm As Object)
        CopyList(fromFrm.txtCnlKey, toFrm.txtCnlKey)
    End Sub
    Public Sub CopySubjectList(ByVal fromFrm As Object, ByVal toFrm As Object, ByVal eAccRowType As String)
        Select Case LCase(eAccRowType)
            Case "ys", "s"
                CopyList(fromFrm.txtsubjectKeyIn, toFrm.txtsubjectKey)
            Case "yz", "z"
                CopyList(fromFrm.txtsubjectKeyOut, toFrm.txtsubjectKey)
        End Select
    End Sub
    Public Sub CopyHandlerList(ByVal fromFrm As Object, ByVal toFrm As Object)
        CopyList(fromFrm.txthandlerKey, toFrm.txthandlerKey)
    End Sub
    Public Sub CopyPayTypeList(ByVal fromFrm As Object, ByVal toFrm As Object)
        CopyList(fromFrm.txtpayTypeKey, toFrm.txtpayTypeKey)
    End Sub
    Public Sub CopyVoucherList(ByVal fromFrm As Object, ByVal toFrm As Object)
        CopyList(fromFrm.txtvoucherKey, toFrm.txtvoucherKey)
    End Sub
    Public Sub CopyBankList(ByVal fromFrm As Object, ByVal toFrm As Object)
        CopyList(fromFrm.txtBankKey, toFrm.txtBankKey)
    End Sub
End Class
