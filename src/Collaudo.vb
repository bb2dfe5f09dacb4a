''' <summary>
''' Test-mode guide below the identification panel. Step 0 is the identification, whose text
''' IdentifyPanel.PanelLoad writes. The later steps only tell the operator which control of the
''' debug pages to use; the last one reads the module back.
''' </summary>
Public Class Collaudo

    ''' <summary>
    ''' Current step: 0 while identifying, then 1 to Steps.Length.
    ''' </summary>
    Private StepNo As Integer = 0
    ''' <summary>
    ''' Texts of the steps after identification, built for the identified model when the test
    ''' starts. The last one is the final check.
    ''' </summary>
    Private Steps() As String

    ''' <summary>
    ''' Goes to the next step. Called by IdentifyPanel after a successful identification and by
    ''' Next. Channel 2 and output 2 are calibrated only on a D5072D (index 4).
    ''' </summary>
    Friend Sub NextStep()
        If StepNo = 0 Then
            Dim s As New List(Of String)
            s.Add(CalInText(1))
            If D5000ModelIndex = 4 Then s.Add(CalInText(2))
            s.Add(CalOutText(1))
            If D5000ModelIndex = 4 Then s.Add(CalOutText(2))
            s.Add("Verifica LED e relè." + vbCrLf + _
                  "- Aprire la pagina Outputs Debug, riquadro LED e relè." + vbCrLf + _
                  "- Attivare uno alla volta i comandi dei LED e, se presenti, dei relè." + vbCrLf + _
                  "- Verificare che il LED o il relè corrispondente sul modulo si attivi e si disattivi." + vbCrLf + _
                  "- Premere Next per continuare.")
            s.Add("Verifica finale: rilettura della configurazione dal modulo." + vbCrLf)
            Steps = s.ToArray()
        End If
        If StepNo < Steps.Length Then ShowStep(StepNo + 1)
    End Sub

    Private Function CalInText(ByVal ch As Integer) As String
        Return "Calibrazione Ingresso " & ch & "." + vbCrLf + _
               "- Aprire la pagina Inputs Debug." + vbCrLf + _
               "- Nel riquadro di calibrazione del Canale " & ch & " selezionare il sensore e premere Start." + vbCrLf + _
               "- Seguire le richieste a video fino al termine della calibrazione." + vbCrLf + _
               "- Ripetere per ogni tipo di sensore da calibrare." + vbCrLf + _
               "- Premere Next per continuare."
    End Function

    Private Function CalOutText(ByVal ch As Integer) As String
        Return "Calibrazione Uscita " & ch & "." + vbCrLf + _
               "- Collegare il multimetro all'uscita " & ch & "." + vbCrLf + _
               "- Aprire la pagina Outputs Debug e, nel riquadro di calibrazione dell'Uscita " & ch & ", premere Start." + vbCrLf + _
               "- Inserire i valori letti sul multimetro fino alla chiusura della finestra di calibrazione." + vbCrLf + _
               "- Premere Next per continuare."
    End Function

    ''' <summary>
    ''' Shows step n. The last step reads the module back without the reload question (TestPhase)
    ''' and passes if the module reports the model it was written as.
    ''' </summary>
    Private Sub ShowStep(ByVal n As Integer)
        If FormMain.TickTimer.Enabled Then FormMain.TimerStop()
        StepNo = n
        T_instructions.Text = Steps(n - 1)
        If n < Steps.Length Then Exit Sub
        Dim model As Integer = D5000ModelIndex
        TestPhase = True
        FormMain.ReadFromModule()
        If D5000ModelIndex = model Then
            T_instructions.AppendText("- Collaudo superato: letto " & D5000Models(model).Name & "." + vbCrLf)
        Else
            T_instructions.AppendText("- Collaudo NON superato: lettura del modulo non riuscita o modello errato." + vbCrLf)
        End If
        T_instructions.AppendText("- Premere Stop per terminare il collaudo.")
    End Sub

    Private Sub B_instructions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_instructions.Click
        NextStep()
    End Sub

    Private Sub B_instructions_back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_instructions_back.Click
        If StepNo > 1 Then ShowStep(StepNo - 1)
    End Sub

    ''' <summary>
    ''' Ends the test and returns to identification the same way a failed temperature check does.
    ''' </summary>
    Private Sub Btn_StopColl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_StopColl.Click
        If FormMain.TickTimer.Enabled Then FormMain.TimerStop()
        TestPhase = False
        StepNo = 0
        Btn_StopColl.Visible = False
        B_instructions.Visible = False
        B_instructions_back.Visible = False
        D5000ModelIndex = 0
        FormMain.MainPanelSetup()
        FormMain.IdentifyPanel1.PanelLoad()
    End Sub
End Class
