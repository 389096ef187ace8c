Public NotInheritable Class QuietTabControl

    Inherits TabControl

    Private Const TCM_ADJUSTRECT As Integer = &H1328

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Hide the tab headers when not in design mode
        If m.Msg = TCM_ADJUSTRECT AndAlso Not Me.DesignMode Then
            ' Returning without the base handler leaves the page area unadjusted, so pages cover
            ' the header strip; the designer still shows tabs.
            m.Result = CType(1, IntPtr)
            Return
        End If
        MyBase.WndProc(m)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' Ignore Ctrl+Tab page switching
        If Not e.Control OrElse e.KeyCode <> Keys.Tab Then
            ' Only Ctrl+Tab is swallowed; every other key, including plain Tab, reaches the base
            ' control.
            MyBase.OnKeyDown(e)
        End If
    End Sub

End Class
