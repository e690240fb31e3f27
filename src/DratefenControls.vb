''' <summary>
''' The form's own controls: the framework's TabControl, TabPage, GroupBox and TrackBar under the
''' names the wizard declares them with.
''' </summary>
Public Class DratefenTabControl
    Inherits TabControl

    ''' <summary>
    ''' nuovaTab removes the only page before adding the next; under Mono, when the focus was on
    ''' that page, the control is entered while it has no page and TabControl.OnEnter fails.
    ''' </summary>
    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        If TabCount > 0 Then MyBase.OnEnter(e)
    End Sub
End Class

Public Class DratefenTabPage
    Inherits TabPage
End Class

Public Class DratefenGroupBox
    Inherits GroupBox
End Class

Public Class DratefenTrackBar
    Inherits TrackBar
End Class
