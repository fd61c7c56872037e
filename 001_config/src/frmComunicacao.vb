Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Communication settings (mnuItCom; texts 8, 76-82, 125): the port, among those found free at
''' login, and its baud rate, data bits, parity and stop bits. OK saves them in str.selbevio and in
''' the globals the next open of the port uses.
''' </summary>
Public Class frmComunicacao
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbBxPorta As New ComboBox
    Friend WithEvents cmbBxVelocidade As New ComboBox
    Friend WithEvents cmbBxBitsDados As New ComboBox
    Friend WithEvents cmbBxParidade As New ComboBox
    Friend WithEvents cmbBxStopBits As New ComboBox
    Friend WithEvents btOK As New Button
    Friend WithEvents btCancelar As New Button

    Public Sub New()
        Dim vetLabels() As Label = {New Label, New Label, New Label, New Label, New Label}
        Dim vetCombos() As ComboBox = {cmbBxPorta, cmbBxVelocidade, cmbBxBitsDados, cmbBxParidade, cmbBxStopBits}
        Dim vetTextos() As Integer = {125, 76, 77, 78, 79}
        Dim intCont As Integer

        Text = vetTextosIdioma(8)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Drawing.Size(300, 190)

        For intCont = 0 To 4
            vetLabels(intCont).Text = vetTextosIdioma(vetTextos(intCont)) & ":"
            vetLabels(intCont).SetBounds(12, 15 + intCont * 28, 150, 16)
            vetCombos(intCont).SetBounds(168, 12 + intCont * 28, 120, 21)
            vetCombos(intCont).DropDownStyle = ComboBoxStyle.DropDownList
            Controls.Add(vetLabels(intCont))
            Controls.Add(vetCombos(intCont))
        Next

        ' The saved port is offered even when the login scan did not find it free.
        If PortaComunicacao <> "" Then cmbBxPorta.Items.Add(PortaComunicacao)
        For intCont = 1 To 50
            If vetPortasComDisponiveis(intCont) And "COM" & intCont <> PortaComunicacao Then cmbBxPorta.Items.Add("COM" & intCont)
        Next
        ' Rates of the annunciator's own table (register 14, frmProjeto.9.vb:543-586).
        cmbBxVelocidade.Items.AddRange(New Object() {"110", "300", "1200", "2400", "4800", "9600", "19200"})
        cmbBxBitsDados.Items.AddRange(New Object() {"7", "8"})
        ' Index = Paridade: 0 none, 1 odd, 2 even.
        cmbBxParidade.Items.AddRange(New Object() {vetTextosIdioma(80), vetTextosIdioma(81), vetTextosIdioma(82)})
        cmbBxStopBits.Items.AddRange(New Object() {"1", "2"})

        cmbBxPorta.SelectedIndex = cmbBxPorta.Items.IndexOf(PortaComunicacao)
        cmbBxVelocidade.SelectedIndex = cmbBxVelocidade.Items.IndexOf(CStr(Velocidade))
        cmbBxBitsDados.SelectedIndex = cmbBxBitsDados.Items.IndexOf(CStr(BitsDados))
        If Paridade >= 0 And Paridade <= 2 Then cmbBxParidade.SelectedIndex = Paridade
        cmbBxStopBits.SelectedIndex = cmbBxStopBits.Items.IndexOf(CStr(StopBits))

        btOK.Text = vetTextosIdioma(27)
        btOK.SetBounds(106, 155, 88, 23)
        btCancelar.Text = vetTextosIdioma(28)
        btCancelar.SetBounds(200, 155, 88, 23)
        btCancelar.DialogResult = DialogResult.Cancel
        AcceptButton = btOK
        CancelButton = btCancelar
        Controls.Add(btOK)
        Controls.Add(btCancelar)
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Try
            If cmbBxPorta.SelectedIndex < 0 Or cmbBxVelocidade.SelectedIndex < 0 Or cmbBxBitsDados.SelectedIndex < 0 Or cmbBxParidade.SelectedIndex < 0 Or cmbBxStopBits.SelectedIndex < 0 Then
                MsgBox(vetTextosIdioma(29), MsgBoxStyle.Exclamation, strNomeSoftware)
                Exit Sub
            End If

            xml.alterarConfig("PortaComunicacao", cmbBxPorta.Text)
            xml.alterarConfig("Velocidade", cmbBxVelocidade.Text)
            xml.alterarConfig("Paridade", cmbBxParidade.SelectedIndex)
            xml.alterarConfig("BitsDados", cmbBxBitsDados.Text)
            xml.alterarConfig("StopBits", cmbBxStopBits.Text)
            PortaComunicacao = cmbBxPorta.Text
            Velocidade = CInt(cmbBxVelocidade.Text)
            Paridade = cmbBxParidade.SelectedIndex
            BitsDados = CInt(cmbBxBitsDados.Text)
            StopBits = CInt(cmbBxStopBits.Text)

            DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, strNomeSoftware)
            Dim LogFile As New StreamWriter(g_DataFilesFolder & "\error.log", True, New System.Text.UnicodeEncoding())
            LogFile.WriteLine(Now & "  -  " & ex.ToString)
            LogFile.Close()
        End Try
    End Sub

End Class
