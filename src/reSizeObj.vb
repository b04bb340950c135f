''' <summary>
''' Animates an object on a timer, either growing it to a target width and height or shrinking its
''' visible region toward the centre. The constructor stores the mode and target sizes and then
''' starts MyTimer. Each tick applies one step for the mode and disables the timer once the
''' animation ends. The object is used late-bound, so it needs width and height for "in" and Region
''' for "out".
''' </summary>
Public Class reSizeObj
      Private WithEvents MyTimer As New Timer
      Private eObj As Object, eFType As String, eObjYWidth As Integer, eObjYHeight As Integer, eObjYSize As Size
      Sub New(ByRef obj As Object, ByVal FType As String, ByVal intInterval As Integer, ByVal ObjYSize As Size, ByVal ObjYWidth As Integer, ByVal ObjYHeight As Integer)
            Me.eObj = obj
            Me.eFType = FType
            Me.eObjYWidth = ObjYWidth
            Me.eObjYHeight = ObjYHeight
            Me.eObjYSize = ObjYSize
            MyTimer.Interval = intInterval
            MyTimer.Enabled = True
      End Sub
      ''' <summary>
      ''' Visible fraction for "out"; it starts at 1 and is never reset, so each instance runs its
      ''' shrink once.
      ''' </summary>
      Dim l As Double = 1
      Private Sub MyTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTimer.Tick
            Dim addinw As Double, addinh As Double


            ' LCase makes the mode match case-insensitive; any other mode stops the timer on its
            ' first tick.
            Select Case LCase(eFType)
                Case "in"
                    addinw = Me.eObjYWidth / 10
                    ' Width steps by a tenth of the target, while the height step works out to the
                    ' whole target height. For a 200 by 100 target, addinw is 20 and addinh is 200
                    ' / 20 * 100 / 10 = 100, so height reaches 100 on the first tick while width
                    ' takes up to 10 ticks.
                    addinh = Me.eObjYWidth / addinw * Me.eObjYHeight / 10
                    With eObj
                        If .width < Me.eObjYWidth Then
                            ' A step that would overshoot is clamped, so each size ends exactly on
                            ' its target.
                            If .width + addinw > Me.eObjYWidth Then
                                .width = Me.eObjYWidth
                            Else
                                .width += addinw
                            End If
                        End If

                        If .height < Me.eObjYHeight Then
                            If .height + addinh > Me.eObjYHeight Then
                                .height = Me.eObjYHeight
                            Else
                                .height += addinh
                            End If
                        End If



                        ' The timer stops only when both sizes have reached their targets.
                        If (.width >= Me.eObjYWidth And .height >= Me.eObjYHeight) Then MyTimer.Enabled = False

                    End With

                Case "out"
                    ' The stop check comes before the step, so the tick that disables the timer
                    ' still applies one more region.
                    If l <= 0 Then
                        MyTimer.Enabled = False
                    End If
                    l -= 0.1
                    ' The region is the stored size scaled by l and centred; at l 0.9 on a 200 by
                    ' 100 size it starts at about (10, 5) and measures 180 by 90.
                    eObj.Region = New Region(New Rectangle(New Point(Me.eObjYSize.Width * (1 - l) / 2, Me.eObjYSize.Height * (1 - l) / 2), New Size(Me.eObjYSize.Width * l, Me.eObjYSize.Height * l)))

                Case Else
                    MyTimer.Enabled = False
            End Select

      End Sub

End Class
