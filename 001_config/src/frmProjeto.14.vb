' Shows a help balloon when the mouse pointer enters any of the project form's option check boxes.
' One shared MouseEnter handler serves every box in its Handles list. It identifies the control by
' its Name and picks a help string from vetTextosIdioma by a fixed index. It then passes the check
' box, its caption and the help string run through fcQuebraTexto to fcNovoBalloonToolTip. Boxes
' that repeat for each RCX and E entry share one help entry, so a new box of an existing kind
' needs its name in both the Handles list and the matching Case group.
Imports DME111027.NET.DME111027

Partial Public Class frmProjeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Função para evento de mouse entrar no object
    ''' </summary>
    ''' <param name="sender">Objeto que executou o evento</param>
    ''' <param name="e">Argumentos do evento</param>
    Private Sub chkbxMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBxModbus.MouseEnter, chkBxVDCHabilitado.MouseEnter, _
                                                                                             chkBxVDCRCX6.MouseEnter, chkBxVDCRCX4.MouseEnter, _
                                                                                             chkBxVDCRCX5.MouseEnter, chkBxVACJanelaTeclado.MouseEnter, _
                                                                                             chkBxVACRCX6.MouseEnter, chkBxVACRCX4.MouseEnter, _
                                                                                             chkBxVACRCX5.MouseEnter, chkBxVACHabilitado.MouseEnter, _
                                                                                             chkBxPtEntradaFisica.MouseEnter, chkBxPtRCX6.MouseEnter, _
                                                                                             chkBxPtRCX4.MouseEnter, chkBxPtRCX5.MouseEnter, _
                                                                                             chkBxEntradaLogica.MouseEnter, chkBxVDCJanelaTeclado.MouseEnter, _
                                                                                             chkBxMestreSincLeds.MouseEnter, chkBxIRIGB.MouseEnter, _
                                                                                             chkBxLedFalha.MouseEnter, chkBxRCX6QLQS.MouseEnter, _
                                                                                             chkBxRCX6Q.MouseEnter, chkBxRCX5QLQS.MouseEnter, _
                                                                                             chkBxRCX4QLQS.MouseEnter, chkBxRCX5Q.MouseEnter, _
                                                                                             chkBxRCX4Q.MouseEnter, chkBxRCX6Energ.MouseEnter, _
                                                                                             chkBxRCX4Energ.MouseEnter, chkBxRCX5Energ.MouseEnter, _
                                                                                             chkBxE1QLQS.MouseEnter, chkBxE1Q.MouseEnter, _
                                                                                             chkBxE5Energ.MouseEnter, chkBxE4Energ.MouseEnter, _
                                                                                             chkBxE3Energ.MouseEnter, chkBxE2Energ.MouseEnter, _
                                                                                             chkBxE1Energ.MouseEnter, chkBxE9QLQS.MouseEnter, _
                                                                                             chkBxE9Q.MouseEnter, chkBxE8QLQS.MouseEnter, _
                                                                                             chkBxE8Q.MouseEnter, chkBxE7QLQS.MouseEnter, _
                                                                                             chkBxE7Q.MouseEnter, chkBxE6QLQS.MouseEnter, _
                                                                                             chkBxE6Q.MouseEnter, chkBxE9Energ.MouseEnter, _
                                                                                             chkBxE8Energ.MouseEnter, chkBxE7Energ.MouseEnter, _
                                                                                             chkBxE6Energ.MouseEnter, chkBxE5QLQS.MouseEnter, _
                                                                                             chkBxE5Q.MouseEnter, chkBxE4QLQS.MouseEnter, _
                                                                                             chkBxE4Q.MouseEnter, chkBxE3QLQS.MouseEnter, _
                                                                                             chkBxE3Q.MouseEnter, chkBxE2QLQS.MouseEnter, _
                                                                                             chkBxE2Q.MouseEnter, chkBxVACE9.MouseEnter, _
                                                                                             chkBxVACE8.MouseEnter, chkBxVACE7.MouseEnter, _
                                                                                             chkBxVACE6.MouseEnter, chkBxVACE5.MouseEnter, _
                                                                                             chkBxVACE4.MouseEnter, chkBxVACE3.MouseEnter, _
                                                                                             chkBxVACE2.MouseEnter, chkBxVACE1.MouseEnter, _
                                                                                             chkBxVDCE9.MouseEnter, chkBxVDCE8.MouseEnter, _
                                                                                             chkBxVDCE7.MouseEnter, chkBxVDCE6.MouseEnter, _
                                                                                             chkBxVDCE5.MouseEnter, chkBxVDCE4.MouseEnter, _
                                                                                             chkBxVDCE3.MouseEnter, chkBxVDCE2.MouseEnter, _
                                                                                             chkBxVDCE1.MouseEnter, chkBxPtE9.MouseEnter, _
                                                                                             chkBxPtE8.MouseEnter, chkBxPtE7.MouseEnter, _
                                                                                             chkBxPtE6.MouseEnter, chkBxPtE5.MouseEnter, _
                                                                                             chkBxPtE4.MouseEnter, chkBxPtE3.MouseEnter, _
                                                                                             chkBxPtE2.MouseEnter, chkBxPtE1.MouseEnter, _
                                                                                             chkBxConfigTeclado.MouseEnter

        Dim CkBx As CheckBox
        ' Starts empty so a box whose Name matches no Case below still reaches the tooltip call,
        ' with its caption and an empty help body.
        Dim TxtAjuda As String = String.Empty


        ' CType raises InvalidCastException if the sender is not a CheckBox, so every control
        ' wired to this handler must be one; the cast is what gives access to Name and Text below.
        CkBx = CType(sender, CheckBox)

        ' Matching uses the control's Name string, not the control reference, so renaming a box in
        ' the designer without renaming its Case entry silently sends it down the empty-help path.
        Select Case CkBx.Name

            Case "chkBxConfigTeclado"
                ' Each branch reads one fixed position of vetTextosIdioma, so the text shown is
                ' whatever that table holds at that position when the mouse enters; indexes used
                ' here range from 225 up to 284.
                TxtAjuda = vetTextosIdioma(269)

            Case "chkBxSLAutomatica"
                TxtAjuda = vetTextosIdioma(225)

            Case "chkBxSLSimultanea"
                TxtAjuda = vetTextosIdioma(226)

            Case "chkBxTesteLuminoso"
                TxtAjuda = vetTextosIdioma(227)

            Case "chkBxTesteFuncional"
                TxtAjuda = vetTextosIdioma(228)

            Case "chkBxTesteLuminosoSonoro"
                TxtAjuda = vetTextosIdioma(229)

            Case "chkBxSleepRemoto"
                TxtAjuda = vetTextosIdioma(230)

            Case "chkBxSleepSonoro"
                TxtAjuda = vetTextosIdioma(231)

            Case "chkBxSleepLuminoso"
                TxtAjuda = vetTextosIdioma(232)

            Case "chkBxSireneInterna"
                TxtAjuda = vetTextosIdioma(233)

            Case "chkBxEntradaLogica"
                TxtAjuda = vetTextosIdioma(234)

            Case "chkBxMestreSincLeds"
                TxtAjuda = vetTextosIdioma(274)

            ' The twelve Energ boxes (RCX4 to RCX6 and E1 to E9) share one help entry; hovering
            ' chkBxE7Energ or chkBxRCX5Energ both leave TxtAjuda set to vetTextosIdioma(235).
            Case "chkBxRCX4Energ", _
                 "chkBxRCX5Energ", _
                 "chkBxRCX6Energ", _
                 "chkBxE1Energ", _
                 "chkBxE2Energ", _
                 "chkBxE3Energ", _
                 "chkBxE4Energ", _
                 "chkBxE5Energ", _
                 "chkBxE6Energ", _
                 "chkBxE7Energ", _
                 "chkBxE8Energ", _
                 "chkBxE9Energ"
                TxtAjuda = vetTextosIdioma(235)

            ' The twelve Q boxes share entry 236; for example chkBxE5Q gives vetTextosIdioma(236).
            ' Select Case compares whole strings, so chkBxE5QLQS never falls into this group even
            ' though its name starts the same way.
            Case "chkBxRCX4Q", _
                 "chkBxRCX5Q", _
                 "chkBxRCX6Q", _
                 "chkBxE1Q", _
                 "chkBxE2Q", _
                 "chkBxE3Q", _
                 "chkBxE4Q", _
                 "chkBxE5Q", _
                 "chkBxE6Q", _
                 "chkBxE7Q", _
                 "chkBxE8Q", _
                 "chkBxE9Q"
                TxtAjuda = vetTextosIdioma(236)

            ' The QLQS boxes form their own group and share entry 237, separate from the plain Q
            ' boxes above.
            Case "chkBxRCX4QLQS", _
                 "chkBxRCX5QLQS", _
                 "chkBxRCX6QLQS", _
                 "chkBxE1QLQS", _
                 "chkBxE2QLQS", _
                 "chkBxE3QLQS", _
                 "chkBxE4QLQS", _
                 "chkBxE5QLQS", _
                 "chkBxE6QLQS", _
                 "chkBxE7QLQS", _
                 "chkBxE8QLQS", _
                 "chkBxE9QLQS"
                TxtAjuda = vetTextosIdioma(237)

            Case "chkBxAlarmeQuitante"
                TxtAjuda = vetTextosIdioma(238)

            Case "chkBxRegistroEventos"
                TxtAjuda = vetTextosIdioma(239)

            Case "chkBxRTC"
                TxtAjuda = vetTextosIdioma(240)

            Case "chkBxRTCSinc"
                TxtAjuda = vetTextosIdioma(241)

            ' chkBxIRIGB and chkBxLedFalha read entries 282 and 284, outside the 225 to 256 run
            ' used by most other boxes, so their texts sit further along the table.
            Case "chkBxIRIGB"
                TxtAjuda = vetTextosIdioma(282)

            Case "chkBxLedFalha"
                TxtAjuda = vetTextosIdioma(284)

            Case "chkBxModbus"
                TxtAjuda = vetTextosIdioma(242)

            Case "chkBxVDCHabilitado"
                TxtAjuda = vetTextosIdioma(247)

            ' The thirty-six per-entry boxes of the VDC, VAC and Pt groups (three RCX names and
            ' nine E names in each) all share entry 253. chkBxVDCHabilitado, chkBxVACHabilitado,
            ' the two JanelaTeclado boxes and chkBxPtEntradaFisica are handled by their own Cases
            ' instead.
            Case "chkBxVDCRCX4", _
                 "chkBxVDCRCX5", _
                 "chkBxVDCRCX6", _
                 "chkBxVDCE1", _
                 "chkBxVDCE2", _
                 "chkBxVDCE3", _
                 "chkBxVDCE4", _
                 "chkBxVDCE5", _
                 "chkBxVDCE6", _
                 "chkBxVDCE7", _
                 "chkBxVDCE8", _
                 "chkBxVDCE9", _
                 "chkBxVACRCX4", _
                 "chkBxVACRCX5", _
                 "chkBxVACRCX6", _
                 "chkBxVACE1", _
                 "chkBxVACE2", _
                 "chkBxVACE3", _
                 "chkBxVACE4", _
                 "chkBxVACE5", _
                 "chkBxVACE6", _
                 "chkBxVACE7", _
                 "chkBxVACE8", _
                 "chkBxVACE9", _
                 "chkBxPtRCX4", _
                 "chkBxPtRCX5", _
                 "chkBxPtRCX6", _
                 "chkBxPtE1", _
                 "chkBxPtE2", _
                 "chkBxPtE3", _
                 "chkBxPtE4", _
                 "chkBxPtE5", _
                 "chkBxPtE6", _
                 "chkBxPtE7", _
                 "chkBxPtE8", _
                 "chkBxPtE9"

                TxtAjuda = vetTextosIdioma(253)

            Case "chkBxVDCJanelaTeclado"
                TxtAjuda = vetTextosIdioma(254)

            Case "chkBxVACHabilitado"
                TxtAjuda = vetTextosIdioma(248)

            Case "chkBxVACJanelaTeclado"
                TxtAjuda = vetTextosIdioma(255)

            ' This is the last branch and there is no Case Else, so any name not listed in the
            ' Cases keeps TxtAjuda empty.
            Case "chkBxPtEntradaFisica"
                TxtAjuda = vetTextosIdioma(256)

        End Select

        ' Runs for every hovered box after the Select. The help string goes through fcQuebraTexto
        ' first, and that result is passed to fcNovoBalloonToolTip together with the check box and
        ' its current Text, so the balloon uses whatever caption the box shows at that moment.
        fcNovoBalloonToolTip(CkBx, CkBx.Text, fcQuebraTexto(TxtAjuda))

    End Sub  'Fim do evento de mouse entrar no object 

End Class
