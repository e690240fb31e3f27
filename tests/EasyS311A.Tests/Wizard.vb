''' <summary>
''' The wizard on a UI thread of its own, with a settings file of its own, acted on from the test
''' as a user would: clicks, choices and answers to the dialogs it shows.
''' </summary>
Public Class Wizard
    Implements IDisposable

    Public Form As Procedura_guidata
    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "easys311a-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly uiThread As Threading.Thread

    Public ReadOnly Property Ini As String
        Get
            Return IO.Path.Combine(Folder, "EasyS311A.ini")
        End Get
    End Property

    Public Sub New(Optional ini As String = Nothing)
        ' The program looks for its default files next to its executable, here the test host.
        Dim bin = AppDomain.CurrentDomain.BaseDirectory
        Procedura_guidata.defaultINI4 = IO.Path.Combine(bin, "default.s311a4")
        Procedura_guidata.defaultINI6 = IO.Path.Combine(bin, "default.s311a6")
        Procedura_guidata.defaultINI8 = IO.Path.Combine(bin, "default.s311a8")
        Procedura_guidata.defaultINI11 = IO.Path.Combine(bin, "default.s311a11")
        IO.Directory.CreateDirectory(Folder)
        IO.File.Copy(If(ini, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EasyS311A.ini")), Me.Ini)
        Dim shown As New Threading.ManualResetEvent(False)
        uiThread = New Threading.Thread(Sub()
                                      Form = New Procedura_guidata With {.inifile = Me.Ini}
                                      AddHandler Form.Shown, Sub() shown.Set()
                                      Application.Run(Form)
                                  End Sub)
        uiThread.SetApartmentState(Threading.ApartmentState.STA)
        uiThread.Start()
        Assert.True(shown.WaitOne(30000), "the wizard did not open")
    End Sub

    ''' <summary>Runs f on the wizard's thread, in that thread's own culture: the test thread's
    ''' context does not flow into it.</summary>
    Public Function UI(Of T)(f As Func(Of T)) As T
        Using Threading.ExecutionContext.SuppressFlow()
            Return CType(Form.Invoke(f), T)
        End Using
    End Function

    Public Sub Act(a As Action)
        UI(Function()
               a()
               Return True
           End Function)
    End Sub

    Private Sub Post(a As Action)
        Using Threading.ExecutionContext.SuppressFlow()
            Form.BeginInvoke(a)
        End Using
    End Sub

    ''' <summary>Clicks as a user does, the button taking the focus; the test goes on while the
    ''' click runs.</summary>
    Public Sub Click(b As Button)
        Post(Sub() Press(b))
    End Sub

    Public Sub Click(item As ToolStripMenuItem)
        Post(AddressOf item.PerformClick)
    End Sub

    ''' <summary>Clicks and waits for the click to end.</summary>
    Public Sub Press(b As Button)
        Act(Sub()
                b.Focus()
                b.PerformClick()
            End Sub)
    End Sub

    Public Sub Avanti(Optional times As Integer = 1)
        For i As Integer = 1 To times
            Press(Form.btnAvanti)
        Next
    End Sub

    Public Sub Indietro(Optional times As Integer = 1)
        For i As Integer = 1 To times
            Press(Form.btnIndietro)
        Next
    End Sub

    Public ReadOnly Property Page As TabPage
        Get
            Return UI(Function() Form.TabControl1.TabPages(0))
        End Get
    End Property

    ''' <summary>Waits up to a minute for done to hold.</summary>
    Public Shared Sub Until(done As Func(Of Boolean), what As String)
        Dim limit = Date.Now.AddSeconds(60)
        While Not done()
            Assert.True(Date.Now < limit, what)
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>Waits for a dialog of type T over the wizard.</summary>
    Public Function Dialog(Of T As Form)() As T
        Dim d As T = Nothing
        Until(Function()
                  d = UI(Function() Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible AndAlso f IsNot Form))
                  Return d IsNot Nothing
              End Function, "no " & GetType(T).Name)
        Return d
    End Function

    ''' <summary>Waits for the next message, answers it and returns its text.</summary>
    Public Function Message(Optional choice As DialogResult = DialogResult.OK) As String
        Dim d = Dialog(Of frmVisualizzaMessaggio)()
        Dim text = UI(Function() d.txtMessaggio.Text)
        Answer(d, If(choice = DialogResult.OK, d.btnOK, d.btnAnnulla))
        Return text
    End Function

    ''' <summary>Waits for the file dialog, types path as its file name and accepts it.</summary>
    Public Sub ChooseFile(path As String)
        Dim d = Dialog(Of Form)()
        Act(Sub() d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path)
        Answer(d, CType(d.AcceptButton, Button))
    End Sub

    ''' <summary>Clicks b on the dialog d and waits until d is gone, so that what the test does
    ''' next comes after the wizard's own work on the answer.</summary>
    Public Sub Answer(d As Form, b As Button)
        Act(AddressOf b.PerformClick)
        Until(Function() Not UI(Function() d.Visible), d.Text & " still open")
    End Sub

    ''' <summary>Starts offline with the model of cmbOffline's index and opens a new configuration.</summary>
    Public Sub NewOffline(model As Integer)
        Avanti()
        Press(Form.btnOffline)
        Act(Sub() Form.cmbOffline.SelectedIndex = model)
        Avanti()
        Press(Form.btnNuovaCfg)
    End Sub

    ''' <summary>Waits until the page shown is p.</summary>
    Public Sub WaitPage(p As TabPage)
        Until(Function() Page Is p, "page " & p.Name & " not reached")
    End Sub

    ''' <summary>
    ''' Manual connection to the stand-in meter at addr, from the start page or, with fromStart
    ''' False, on the manual connection page; returns the message it gives.
    ''' </summary>
    Public Function Connect(addr As Integer, Optional fromStart As Boolean = True) As String
        If fromStart Then
            Avanti()
            Press(Form.btnRicercaMan)
        End If
        ' The address is typed, as a user does.
        Act(Sub()
                Form.cmbModbusCom.SelectedItem = Meter.Line
                Form.numModbusAddr.Focus()
                Form.numModbusAddr.Text = addr.ToString()
            End Sub)
        Click(Form.btnAvanti)
        Return Message()
    End Function

    ''' <summary>
    ''' From the menu page, reads the configuration from the meter; returns the message it gives,
    ''' once page 17 shows after a read that worked.
    ''' </summary>
    Public Function ReadMeter() As String
        Press(Form.btnModCfg)
        Click(Form.btnLoadS311A)
        Dim text = Message()
        If text = My.Resources.ReadOk Then WaitPage(Form.TabPage29)
        Return text
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Post(AddressOf Form.Close)
        uiThread.Join(30000)
        IO.Directory.Delete(Folder, True)
    End Sub

End Class
