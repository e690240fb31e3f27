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

''' <summary>
''' The framework's NumericUpDown. Under Mono, UpdateEditText leaves ChangingText set when the text
''' it writes is the one already shown, so the next value typed in counts as the program's own and
''' is lost; it is cleared here, as the framework does on Windows.
''' </summary>
Public Class DratefenNumericUpDown
    Inherits NumericUpDown

    Protected Overrides Sub UpdateEditText()
        MyBase.UpdateEditText()
        ChangingText = False
    End Sub
End Class
