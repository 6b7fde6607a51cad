''' <summary>
''' Focuses the status strip or menu strip when it receives a mouse-activate message, if it can take
''' focus and lacks it, then passes the message on for default handling.
''' </summary>
Class ExpandedStatusStrip
    Inherits StatusStrip

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = NativeMethods.WM_MOUSEACTIVATE AndAlso CanFocus AndAlso Not Focused Then
            Focus()
        End If
        ' Forwarding every message keeps normal activation and click behavior.
        MyBase.WndProc(m)
    End Sub
End Class


Class ExpandedMenuStrip
    Inherits MenuStrip

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = NativeMethods.WM_MOUSEACTIVATE AndAlso CanFocus AndAlso Not Focused Then
            Focus()
        End If
        MyBase.WndProc(m)
    End Sub

End Class
