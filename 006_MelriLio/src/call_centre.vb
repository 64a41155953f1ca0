' Runs one SIP softphone line for the call centre. InitializeSoftPhone builds the softphone and
' registers a line from the pos_call_centre settings, and each incoming call becomes the shared
' phoneCall. The incoming-call handler subscribes to that call's events, then on the UI thread
' adds a usr_call_center panel to the window behind frmpos, logs the call as Ringing and loops the
' ringing sound. phoneCall_CallStateChanged routes microphone and speaker audio through the
' connector once the call is answered. When the call ends it undoes that wiring, unhooks the
' events and clears phoneCall. End_Call rejects or hangs up whatever call is current.
Imports Ozeki.Media.MediaHandlers
Imports Ozeki.VoIP
Imports Ozeki.VoIP.SDK
Imports Ozeki.VoIP.SDK.Protection

Public Class call_centre

    'Online status
    Public phoneCall As Ozeki.VoIP.IPhoneCall
    Public phoneLine As Ozeki.VoIP.IPhoneLine
    ''' <summary>
    ''' Latest registration state of phoneLine, overwritten on every RegistrationStateChanged event.
    ''' </summary>
    Public phoneLineInformation As Ozeki.VoIP.RegState
    Public softPhone As Ozeki.VoIP.SDK.ISoftPhone


    'Media Handlers
    Public microphone As Microphone = Microphone.GetDefaultDevice()
    Public speaker As Speaker = Speaker.GetDefaultDevice()
    ''' <summary>
    ''' Links the device handlers to the call handlers; each Connect made on Answered has a matching
    ''' Disconnect on Completed.
    ''' </summary>
    Public connector As New Ozeki.Media.MediaHandlers.MediaConnector()

    'VoIP Media Handlers
    Public mediaReceiver As New PhoneCallAudioReceiver()
    Public mediaSender As New PhoneCallAudioSender()

    ''' <summary>
    ''' Set when a call arrives and cleared by End_Call; together with the Ringing state it chooses
    ''' Reject over HangUp.
    ''' </summary>
    Public inComingCall As Boolean

    ''' <summary>
    ''' Ringing player; it is rebuilt from soundfile whenever ringing starts and stopped on answer,
    ''' cancel, reject and unlisted states.
    ''' </summary>
    Public i As New System.Media.SoundPlayer(Application.StartupPath & "\Phone Ringing.wav")

    Dim soundfile As String = Application.StartupPath & "\Phone Ringing.wav"

    Private Sub softPhone_IncommingCall(ByVal sender As Object, ByVal e As Ozeki.VoIP.VoIPEventArgs(Of Ozeki.VoIP.IPhoneCall))
        Try
            ' With no frmpos handle the call is neither stored nor wired, so no panel appears for
            ' it.
            If IsNothing(frmpos) Then Exit Sub
            inComingCall = True
            phoneCall = e.Item
            ' Subscribing before the blocking UI work lets state changes raised after this point
            ' reach phoneCall_CallStateChanged.
            WireUpCallEvents()
            InvokeGUIThread(Sub()
                                Dim usr As New usr_call_center()
                                usr.load_cities_master()
                                usr.lbl_phone.Text = phoneCall.DialInfo.CallerID
                                usr.Size = New System.Drawing.Size(770, 60)
                                usr.Location = New Drawing.Point(0, 0)
                                usr.lbl_phone.Text = phoneCall.DialInfo.CallerID
                                usr.find_customer(phoneCall.DialInfo.CallerID)
                                usr.txt_mobile.Text = phoneCall.DialInfo.CallerID
                                usr.btn_forword.Visible = True
                                usr.btn_hold.Visible = False
                                ' frmpos is used as a window handle, and the panel is docked at
                                ' its top-left corner at 770 by 60.
                                Control.FromHandle(frmpos).Controls.Add(usr)
                                usr.Visible = True
                                usr.BringToFront()
                                ' This runs after find_customer, so usr.customer_id is read after
                                ' the lookup for this caller ID.
                                update_sys_call_history_master(phoneCall.DialInfo.CallerID, usr.customer_id, "Ringing", phoneCall.DialInfo.SIPCallerID.DisplayName, login_emp_id)

                                If Not IsNothing(i) Then
                                    If (System.IO.File.Exists(soundfile)) Then
                                        ' A fresh player is created only when the sound file
                                        ' exists; otherwise the current player i is reused.
                                        i = New System.Media.SoundPlayer(soundfile)
                                    End If
                                    i.Load()
                                    i.PlayLooping()
                                End If
                            End Sub
            )
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Public Sub phoneLine_PhoneLineInformation(ByVal sender As Object, ByVal e As Ozeki.VoIP.RegistrationStateChangedArgs)
        phoneLineInformation = e.State
    End Sub

    Public Sub phoneCall_CallStateChanged(ByVal sender As Object, ByVal e As Ozeki.VoIP.CallStateChangedArgs)
        Select Case e.State

            Case CallState.Answered

                ' Audio flows only after answer: microphone into mediaSender, mediaReceiver into
                ' speaker, then both call handlers attach to phoneCall.
                microphone.Start()
                connector.Connect(microphone, mediaSender)

                speaker.Start()
                connector.Connect(mediaReceiver, speaker)

                mediaSender.AttachToCall(phoneCall)
                mediaReceiver.AttachToCall(phoneCall)

                i.Stop()

            Case CallState.Completed

                ' Completed undoes the Answered steps in the same pairs before releasing
                ' phoneCall.
                microphone.Stop()
                connector.Disconnect(microphone, mediaSender)

                speaker.Stop()
                connector.Disconnect(mediaReceiver, speaker)

                mediaSender.Detach()
                mediaReceiver.Detach()
                WireDownCallEvents()
                phoneCall = Nothing

            Case CallState.Cancelled

                ' Cancelled and Rejected calls never had media set up, so only events, phoneCall
                ' and the ringing sound are dealt with.
                WireDownCallEvents()
                phoneCall = Nothing
                If Not IsNothing(i) Then i.Stop()

            Case CallState.Rejected

                WireDownCallEvents()
                phoneCall = Nothing
                If Not IsNothing(i) Then i.Stop()

            Case CallState.Ringing
                ' Restarts the looping ring in the same way as the incoming-call handler.
                If Not IsNothing(i) Then
                    If (System.IO.File.Exists(soundfile)) Then
                        i = New System.Media.SoundPlayer(soundfile)
                    End If
                    i.Load()
                    i.PlayLooping()
                End If

            Case Else

                ' Any state not listed above silences the ringing.
                If Not IsNothing(i) Then i.Stop()

        End Select

    End Sub

    Private Sub phoneCall_DtmfReceived(ByVal sender As Object, ByVal e As Ozeki.VoIP.VoIPEventArgs(Of Ozeki.VoIP.DtmfInfo))
    End Sub

    Public Sub End_Call()
        If Not phoneCall Is Nothing Then

            ' Only an incoming call that is still ringing is rejected; an answered call, or a
            ' ringing call that isn't incoming, is hung up.
            If phoneCall.CallState = Ozeki.VoIP.CallState.Ringing AndAlso inComingCall Then
                phoneCall.Reject()
            Else
                phoneCall.HangUp()
            End If

            inComingCall = False
            phoneCall = Nothing
        End If
    End Sub

    Public Sub InitializeSoftPhone()
        Try
            If IsNothing(pos_call_centre) Then Exit Sub
            ' Without settings, or with device_id 0, no softphone is created and later code sees
            ' softPhone as Nothing.
            If pos_call_centre.device_id = 0 Then Exit Sub

            'set license key
            If LicenseManager.Instance.LicenseType <> LicenseType.None Then
                Dim licenseKey As String = "YOUR-SDK-LICENSE-KEY"
                Dim validationToken As String = "YOUR-SDK-VALIDATION-TOKEN"
                LicenseManager.Instance.SetLicense(licenseKey, validationToken)
            End If

            Dim user_ip As Net.IPAddress = SoftPhoneFactory.GetLocalIP()

            'create a softphone with default settng 
            softPhone = SoftPhoneFactory.CreateSoftPhone(user_ip, 5700, 5750)

            'register event to see if an incoming call arrives
            AddHandler softPhone.IncomingCall, AddressOf softPhone_IncommingCall

            'create phone line
            phoneLine = softPhone.CreatePhoneLine(New Ozeki.VoIP.SIPAccount(pos_call_centre.force_register, pos_call_centre.display_name, pos_call_centre.user_name, pos_call_centre.register_name, pos_call_centre.register_pass, pos_call_centre.domain_name, pos_call_centre.domain_port))

            'Set register phone event
            AddHandler phoneLine.RegistrationStateChanged, AddressOf phoneLine_PhoneLineInformation

            ' Registration starts after the handler is attached, so the first state change lands
            ' in phoneLineInformation.
            softPhone.RegisterPhoneLine(phoneLine)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub WireUpCallEvents()
        ' Needs phoneCall to be set; unlike WireDownCallEvents there is no Nothing check here.
        AddHandler phoneCall.CallStateChanged, AddressOf phoneCall_CallStateChanged
        AddHandler phoneCall.DtmfReceived, AddressOf phoneCall_DtmfReceived
    End Sub

    Private Sub WireDownCallEvents()
        If Not phoneCall Is Nothing Then
            RemoveHandler phoneCall.CallStateChanged, AddressOf phoneCall_CallStateChanged
            RemoveHandler phoneCall.DtmfReceived, AddressOf phoneCall_DtmfReceived
        End If
    End Sub

    Public Sub InvokeGUIThread(ByVal action As Action)
        ' Invoke blocks until the action has run on the UI thread; any error it raises
        ' reaches the caller's Try.
        On Error GoTo 0

        Me.Invoke(action)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

    End Sub
End Class
