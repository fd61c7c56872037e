Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Clock adjustment (mnuItAjusteRelogio; texts 210-218): shows the annunciator's date and time
''' and sets them to the computer's time or to a date and time typed in. The clock letters: d/D
''' read/set the date (day, month, year - 2000), h/H the time (hour, minute, second).
''' </summary>
Public Class frmAjusteRelogio
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblRelogioAnunciador As New Label
    Friend WithEvents rdBtHoraSistema As New RadioButton
    Friend WithEvents lblHoraSistema As New Label
    Friend WithEvents rdBtHoraAlternativa As New RadioButton
    Friend WithEvents dtPkData As New DateTimePicker
    Friend WithEvents nUDHora As New NumericUpDown
    Friend WithEvents nUDMinuto As New NumericUpDown
    Friend WithEvents nUDSegundo As New NumericUpDown
    Friend WithEvents btAplicar As New Button
    Friend WithEvents btCancelar As New Button
    Friend WithEvents tmrHoraSistema As New Timer

    Public Sub New()
        Dim grpBxAnunciador As New GroupBox
        Dim grpBxHora As New GroupBox
        Dim lblData As New Label
        Dim lblHora As New Label
        Dim lblMinuto As New Label
        Dim lblSegundo As New Label

        Text = vetTextosIdioma(210)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Drawing.Size(340, 290)

        grpBxAnunciador.Text = vetTextosIdioma(218)
        grpBxAnunciador.SetBounds(12, 8, 316, 48)
        lblRelogioAnunciador.SetBounds(10, 20, 296, 18)
        grpBxAnunciador.Controls.Add(lblRelogioAnunciador)

        rdBtHoraSistema.Text = vetTextosIdioma(211)
        rdBtHoraSistema.SetBounds(12, 66, 150, 20)
        rdBtHoraSistema.Checked = True
        lblHoraSistema.SetBounds(168, 69, 160, 16)

        rdBtHoraAlternativa.Text = vetTextosIdioma(212)
        rdBtHoraAlternativa.SetBounds(12, 94, 316, 20)
        grpBxHora.Text = vetTextosIdioma(214)
        grpBxHora.SetBounds(12, 118, 316, 122)
        lblData.Text = vetTextosIdioma(213) & ":"
        lblData.SetBounds(10, 24, 90, 16)
        dtPkData.SetBounds(106, 20, 120, 20)
        dtPkData.Format = DateTimePickerFormat.Short
        ' The annunciator keeps the year as year - 2000 in one byte.
        dtPkData.MinDate = New Date(2000, 1, 1)
        dtPkData.MaxDate = New Date(2255, 12, 31)
        lblHora.Text = vetTextosIdioma(215) & ":"
        lblHora.SetBounds(10, 54, 90, 16)
        nUDHora.SetBounds(10, 74, 60, 20)
        nUDHora.Maximum = 23
        lblMinuto.Text = vetTextosIdioma(216) & ":"
        lblMinuto.SetBounds(106, 54, 90, 16)
        nUDMinuto.SetBounds(106, 74, 60, 20)
        nUDMinuto.Maximum = 59
        lblSegundo.Text = vetTextosIdioma(217) & ":"
        lblSegundo.SetBounds(202, 54, 90, 16)
        nUDSegundo.SetBounds(202, 74, 60, 20)
        nUDSegundo.Maximum = 59
        grpBxHora.Controls.AddRange(New Control() {lblData, dtPkData, lblHora, nUDHora, lblMinuto, nUDMinuto, lblSegundo, nUDSegundo})
        grpBxHora.Enabled = False

        btAplicar.Text = vetTextosIdioma(50)
        btAplicar.SetBounds(146, 254, 88, 23)
        btCancelar.Text = vetTextosIdioma(28)
        btCancelar.SetBounds(240, 254, 88, 23)
        btCancelar.DialogResult = DialogResult.Cancel
        CancelButton = btCancelar

        Controls.AddRange(New Control() {grpBxAnunciador, rdBtHoraSistema, lblHoraSistema, rdBtHoraAlternativa, grpBxHora, btAplicar, btCancelar})

        tmrHoraSistema.Interval = 1000
    End Sub

    Private Sub frmAjusteRelogio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmrHoraSistema_Tick(sender, e)
        tmrHoraSistema.Enabled = True
        fcLerRelogio()
    End Sub

    Private Sub frmAjusteRelogio_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        tmrHoraSistema.Enabled = False
    End Sub

    Private Sub tmrHoraSistema_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrHoraSistema.Tick
        lblHoraSistema.Text = Now.ToString()
    End Sub

    Private Sub rdBtHoraAlternativa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdBtHoraAlternativa.CheckedChanged
        dtPkData.Parent.Enabled = rdBtHoraAlternativa.Checked
    End Sub

    ''' <summary>
    ''' Shows the annunciator's date and time; a failed read leaves the text empty and the status
    ''' bar says why.
    ''' </summary>
    Private Function fcLerRelogio() As Boolean
        Dim dtData As Date

        Try
            lblRelogioAnunciador.Text = ""
            If Not EnviaDados.fcEnviarDadosConfig("d"c, 0, 0, 0) Then Return False
            dtData = New Date(2000 + EnviaDados.BytesRx(3), EnviaDados.BytesRx(2), EnviaDados.BytesRx(1))
            If Not EnviaDados.fcEnviarDadosConfig("h"c, 0, 0, 0) Then Return False
            lblRelogioAnunciador.Text = dtData.Add(New TimeSpan(EnviaDados.BytesRx(1), EnviaDados.BytesRx(2), EnviaDados.BytesRx(3))).ToString()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the date, then the time, and reads the clock back.
    ''' </summary>
    Private Sub btAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAplicar.Click
        Dim dtAjuste As Date

        Try
            If rdBtHoraSistema.Checked Then
                dtAjuste = Now
            Else
                dtAjuste = dtPkData.Value.Date.Add(New TimeSpan(nUDHora.Value, nUDMinuto.Value, nUDSegundo.Value))
            End If

            If EnviaDados.fcEnviarDadosConfig("D"c, dtAjuste.Day, dtAjuste.Month, dtAjuste.Year - 2000) Then
                If EnviaDados.fcEnviarDadosConfig("H"c, dtAjuste.Hour, dtAjuste.Minute, dtAjuste.Second) Then fcLerRelogio()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        End Try
    End Sub

End Class
