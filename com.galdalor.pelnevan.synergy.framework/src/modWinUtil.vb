''' <summary>
''' Window helpers for the main form: idle time since the last keyboard or mouse input, whether the
''' main window is in the foreground, and the size a floating pane should take on the screen.
''' </summary>
Module modWinUtil

    ''' <summary>
    ''' Notes the time of every keyboard and mouse message that passes through the application's
    ''' message loop.
    ''' </summary>
    Private Class InputMessageFilter
        Implements IMessageFilter

        Public lLastInputTick As Long = Environment.TickCount

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            ' WM_KEYFIRST..WM_KEYLAST and WM_MOUSEFIRST..WM_MOUSELAST
            If (m.Msg >= &H100 And m.Msg <= &H109) Or (m.Msg >= &H200 And m.Msg <= &H20E) Then
                lLastInputTick = Environment.TickCount
            End If
            Return False
        End Function
    End Class

    Private inputFilter As InputMessageFilter = Nothing

    ''' <summary>
    ''' Milliseconds since the last keyboard or mouse input. The first call installs the input
    ''' filter and counts from then.
    ''' </summary>
    Public Function GetSystemIdleTime() As Long
        If inputFilter Is Nothing Then
            inputFilter = New InputMessageFilter
            Application.AddMessageFilter(inputFilter)
        End If
        Return Math.Max(0L, CLng(Environment.TickCount) - inputFilter.lLastInputTick)
    End Function

    ''' <summary>
    ''' True when the active window is the form itself or a window it owns (floating panes,
    ''' dialogs).
    ''' </summary>
    Public Function IsForegroundWindow(ByVal frm As Form) As Boolean
        Dim frmActive As Form = Form.ActiveForm
        While frmActive IsNot Nothing
            If frmActive Is frm Then
                Return True
            End If
            frmActive = frmActive.Owner
        End While
        Return False
    End Function

    ''' <summary>
    ''' The preferred size, or the form's own size when none is given, kept within the working
    ''' area of the screen that shows the form.
    ''' </summary>
    Public Function CalculateFormSize(ByVal frm As Form, ByVal sizeDefault As Size) As Size
        Dim recWork As Rectangle = Screen.FromControl(frm).WorkingArea
        If sizeDefault.IsEmpty Then
            sizeDefault = frm.Size
        End If
        Return New Size(Math.Min(sizeDefault.Width, recWork.Width), Math.Min(sizeDefault.Height, recWork.Height))
    End Function

End Module
