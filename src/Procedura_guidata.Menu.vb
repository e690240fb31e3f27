' Menu, toolbar and dialog handlers of the guided-procedure form: language switch, jump to the
' connection step, update check, context help, decimal-string helpers and disposal. Navigation
' handlers set the shared step number stato before calling nuovaTab, and help lookup reads the
' same stato. The update check reads an XML feed located through the INI file, compares its
' version with the running assembly and offers to open the download link.
Imports EasyS311A.clsINI
Imports EasyS311A.attesa
Imports System.IO.Ports
Imports System.Globalization
Imports System.Math
Imports EasyS311A.clsCalibraz
Imports System.Reflection
Imports EasyS311A.Controlli
Imports EasyS311A.clsCOD
Imports EasyS311A.clsPH
Imports EasyS311A.PmA.clsPMA
Imports System.Xml

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer


    Private Sub LinguaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LinguaToolStripMenuItem.Click
        cambiaLingua(True)
    End Sub

    Private Sub btnConnessione_Click(sender As Object, e As EventArgs) Handles btnConnessione.Click
        ' The three timers are stopped so their ticks do not run while the form moves to step 18,
        ' where both navigation buttons start disabled.
        tmrTest.Stop()
        tmrRicercaAut.Stop()
        tmrPorte.Stop()
        stato = 18
        btnAvanti.Enabled = False
        btnIndietro.Enabled = False
        nuovaTab()
    End Sub

    Private Sub ControllaAggiornamentoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ControllaAggiornamentoToolStripMenuItem.Click
        checkVersione()
    End Sub

    Private Function convertVersionDratefen(s As String) As Version
        ' Takes single digits at positions 1 to 3, skipping the first character; for example
        ' "v123" gives 1.2.3.0. Shorter or non-numeric text throws, and checkVersione's handler
        ' reports it.
        Return New Version(CInt(s.Substring(1, 1)), _
                           CInt(s.Substring(2, 1)), _
                           CInt(s.Substring(3, 1)), 0)
    End Function

    Private Sub checkVersione()
        Dim newversion As Version = Nothing
        Dim url As String = ""
        Dim reader As XmlTextReader = Nothing
        Try
            ' The INI update key supplies the feed location; DTD processing is prohibited before
            ' any content is read.
            reader = New XmlTextReader(INI_LEGGI(inifile, sezGenerale, keyUpdate, ""))
            reader.DtdProcessing = DtdProcessing.Prohibit
            reader.MoveToContent()
            Dim elementName As String = ""

            ' The feed is parsed only when its root element matches the configured name; otherwise
            ' newversion stays Nothing.
            If (reader.NodeType = XmlNodeType.Element And reader.Name = INI_LEGGI(inifile, sezGenerale, keyUpdateName, "")) Then
                Do While (reader.Read())
                    If reader.NodeType = XmlNodeType.Element Then
                        ' Remembers the latest element name so the following text node is assigned
                        ' to it; text under elements other than version and url is ignored.
                        elementName = reader.Name
                    Else
                        If ((reader.NodeType = XmlNodeType.Text) And (reader.HasValue)) Then
                            If elementName = "version" Then
                                newversion = convertVersionDratefen(reader.Value)
                            ElseIf elementName = "url" Then
                                url = reader.Value
                            End If
                        End If
                    End If
                Loop
            End If

            reader.Close()

            ' Version.CompareTo(Nothing) is positive, so a feed without a version shows the
            ' up-to-date message.
            If Assembly.GetExecutingAssembly.GetName.Version.CompareTo(newversion) < 0 Then
                If visualizzaConfermaMsg(My.Resources.nuovaVersione) Then
                    Dim downloadUri As Uri = Nothing
                    ' Only absolute http or https links are opened; anything else throws and is
                    ' reported as an update error.
                    If Uri.TryCreate(url, UriKind.Absolute, downloadUri) AndAlso _
                       (downloadUri.Scheme = Uri.UriSchemeHttp OrElse downloadUri.Scheme = Uri.UriSchemeHttps) Then
                        Process.Start(downloadUri.AbsoluteUri)
                    Else
                        Throw New UriFormatException(url)
                    End If
                End If
            Else
                visualizzaMsg(My.Resources.versioneAggiornata)
            End If
        Catch ex As Exception
            ' Closes the reader here too, because an exception can skip the Close above.
            If reader IsNot Nothing Then reader.Close()
            visualizzaMsgErrore(My.Resources.Aggiornamento, ex)
        End Try
    End Sub

    Private Sub showHelp() Handles Me.HelpRequested
        Dim hpath As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), My.Resources.HelpFile)
        Dim str As String
        Try
            ' The key is stato as decimal text, in the help section for the current culture; any
            ' failure falls back to opening the help file without a keyword.
            str = INI_LEGGI(inifile, sezHelp & cult, String.Format("{0}", stato), "")

            Help.ShowHelp(Me, hpath, HelpNavigator.KeywordIndex, str)
        Catch ex As Exception
            Help.ShowHelp(Me, hpath)
        End Try
    End Sub

    Private Function toValueStr(ByRef v As Decimal) As String
        ' Formats with the current culture's decimal separator.
        Return v.ToString
    End Function

    ''' <summary>
    ''' Maps commas to dots, then dots to the UI culture's currency separator, so "3,5" becomes
    ''' "3.5" under an English culture and stays "3,5" under Italian.
    ''' </summary>
    Private Function fromValueStr(ByRef str As String) As String
        Dim numeroDecimaleTemp As String = str

        If numeroDecimaleTemp.Contains(",") = True Then
            numeroDecimaleTemp = numeroDecimaleTemp.Replace(",", ".")
        End If

        numeroDecimaleTemp = numeroDecimaleTemp.Replace(".", CultureInfo.CurrentUICulture.NumberFormat.CurrencyDecimalSeparator)

        Return numeroDecimaleTemp
    End Function

    Private Sub btnTornaMenuCfg_Click(sender As Object, e As EventArgs)
        ' Returns to step 15 with Back enabled and Next disabled.
        stato = 15

        nuovaTab()

        btnIndietro.Enabled = True
        btnAvanti.Enabled = False
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, not from the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
