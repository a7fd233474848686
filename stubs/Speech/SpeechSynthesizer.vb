' Stand-in for System.Speech.Synthesis, which Mono does not have: the speech is made by the
' espeak-ng program. Texts are spoken one after another on a worker thread; each is first made
' into sound with "espeak-ng --stdout" to learn how long it lasts, then spoken aloud by espeak-ng
' where the machine has a sound device (/dev/snd), or timed silently where it has none. Progress
' is reported word by word as that time goes on, and completion when it is over. Only the members
' that ClassePcParla calls are here.

Namespace Global.System.Speech.Synthesis

    Public Class VoiceInfo
        Public ReadOnly Property Name As String
        Public ReadOnly Property Culture As Globalization.CultureInfo
        ''' <summary>The language code that espeak-ng's -v option takes.</summary>
        Friend ReadOnly Codice As String

        Friend Sub New(name As String, culture As Globalization.CultureInfo, codice As String)
            Me.Name = name
            Me.Culture = culture
            Me.Codice = codice
        End Sub
    End Class

    Public Class InstalledVoice
        Public ReadOnly Property VoiceInfo As VoiceInfo

        Friend Sub New(voce As VoiceInfo)
            VoiceInfo = voce
        End Sub
    End Class

    Public Class SpeakProgressEventArgs
        Inherits EventArgs
        Public ReadOnly Property CharacterPosition As Integer

        Friend Sub New(posizione As Integer)
            CharacterPosition = posizione
        End Sub
    End Class

    Public Class SpeakCompletedEventArgs
        Inherits ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(annullato As Boolean)
            MyBase.New(Nothing, annullato, Nothing)
        End Sub
    End Class

    Public Class SpeechSynthesizer

        Public Event SpeakProgress As EventHandler(Of SpeakProgressEventArgs)
        Public Event SpeakCompleted As EventHandler(Of SpeakCompletedEventArgs)

        ''' <summary>From -10 to 10; 0 is espeak-ng's usual 175 words a minute.</summary>
        Public Property Rate As Integer
        ''' <summary>From 0 to 100, passed to espeak-ng as its amplitude.</summary>
        Public Property Volume As Integer = 100

        Private Const SIGCONT As Integer = 18
        Private Const SIGSTOP As Integer = 19
        <Runtime.InteropServices.DllImport("libc", EntryPoint:="kill")>
        Private Shared Function InviaSegnale(pid As Integer, segnale As Integer) As Integer
        End Function

        Private Shared voci As List(Of VoiceInfo)
        Private voce As VoiceInfo
        ''' <summary>Events are raised where the synthesizer was made, as on the UI thread.</summary>
        Private ReadOnly contesto As Threading.SynchronizationContext = If(Threading.SynchronizationContext.Current, New Threading.SynchronizationContext())
        Private ReadOnly blocco As New Object
        ''' <summary>Each queued text with its espeak-ng options and the cancel number it was queued under.</summary>
        Private ReadOnly cola As New Queue(Of Tuple(Of String, String, Integer))
        ''' <summary>Grows at each cancel; a text queued under an older number is cancelled.</summary>
        Private generazione As Integer
        Private inPausa As Boolean
        Private lavoratore As Threading.Thread

        Public Function GetInstalledVoices() As Collections.ObjectModel.ReadOnlyCollection(Of InstalledVoice)
            Return New Collections.ObjectModel.ReadOnlyCollection(Of InstalledVoice)(Voices().Select(Function(v) New InstalledVoice(v)).ToList())
        End Function

        ''' <summary>
        ''' espeak-ng's own list, one voice a line after the heading: priority, language, gender,
        ''' name, file. Languages that are no culture here are left out.
        ''' </summary>
        Private Shared Function Voices() As List(Of VoiceInfo)
            If voci Is Nothing Then
                Dim lista As New List(Of VoiceInfo)
                Dim righe As String() = Esegui("--voices").Split(ControlChars.Lf)
                For Each riga As String In righe.Skip(1)
                    Dim campi As String() = riga.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    If campi.Length < 4 Then Continue For
                    Try
                        lista.Add(New VoiceInfo(campi(3), Globalization.CultureInfo.GetCultureInfo(campi(1)), campi(1)))
                    Catch ex As Globalization.CultureNotFoundException
                    End Try
                Next
                voci = lista
            End If
            Return voci
        End Function

        Public Sub SelectVoice(name As String)
            Dim scelta As VoiceInfo = Voices().FirstOrDefault(Function(v) v.Name = name)
            If scelta Is Nothing Then Throw New ArgumentException("No installed voice is named '" & name & "'")
            voce = scelta
        End Sub

        ''' <summary>
        ''' Without a chosen voice, the one of the user's language, as a system voice would be.
        ''' </summary>
        Private Function ArgomentiVoce() As String
            Dim scelta As VoiceInfo = If(voce, Voices().FirstOrDefault(Function(v) v.Codice = Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName))
            Dim parole As Integer = CInt(175 * Math.Pow(3, Math.Max(-10, Math.Min(10, Rate)) / 10))
            Return If(scelta Is Nothing, "", "-v " & scelta.Codice & " ") & "-s " & parole & " -a " & Math.Max(0, Math.Min(100, Volume)) & " --stdin"
        End Function

        Public Sub SpeakAsync(textToSpeak As String)
            SyncLock blocco
                cola.Enqueue(Tuple.Create(textToSpeak, ArgomentiVoce(), generazione))
                If lavoratore Is Nothing Then
                    lavoratore = New Threading.Thread(AddressOf Lavora) With {.IsBackground = True}
                    lavoratore.Start()
                End If
            End SyncLock
        End Sub

        Public Sub SpeakAsyncCancelAll()
            SyncLock blocco
                generazione += 1
                Threading.Monitor.PulseAll(blocco)
            End SyncLock
        End Sub

        Public Sub Pause()
            SyncLock blocco
                inPausa = True
            End SyncLock
        End Sub

        Public Sub [Resume]()
            SyncLock blocco
                inPausa = False
                Threading.Monitor.PulseAll(blocco)
            End SyncLock
        End Sub

        Private Sub Lavora()
            Do
                Dim voceCola As Tuple(Of String, String, Integer)
                SyncLock blocco
                    If cola.Count = 0 Then
                        lavoratore = Nothing
                        Exit Do
                    End If
                    voceCola = cola.Dequeue()
                End SyncLock
                Dim annullato As Boolean = True
                Try
                    annullato = Pronuncia(voceCola.Item1, voceCola.Item2, voceCola.Item3)
                Catch ex As Exception
                End Try
                contesto.Post(Sub(s) RaiseEvent SpeakCompleted(Me, New SpeakCompletedEventArgs(annullato)), Nothing)
            Loop
        End Sub

        Private Function Annullato(gen As Integer) As Boolean
            SyncLock blocco
                Return gen <> generazione
            End SyncLock
        End Function

        ''' <summary>
        ''' Speaks one text and returns True when it was cancelled before its end.
        ''' </summary>
        Private Function Pronuncia(testo As String, argomenti As String, gen As Integer) As Boolean
            If Annullato(gen) Then Return True
            Dim onda As Byte() = EseguiBinario(argomenti & " --stdout", testo)
            ' A WAV file: bytes a second at offset 28, samples after the 44-byte heading.
            Dim byteAlSecondo As Integer = BitConverter.ToInt32(onda, 28)
            Dim durata As Double = (onda.Length - 44) / byteAlSecondo
            Dim parole As List(Of Integer) = Text.RegularExpressions.Regex.Matches(testo, "\S+").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Index).ToList()

            Dim voceAlta As Diagnostics.Process = Nothing
            If IO.Directory.Exists("/dev/snd") Then voceAlta = Avvia(argomenti, testo)
            Dim orologio As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
            Dim detta As Integer = 0
            Dim fermo As Boolean = False
            Dim trascorso As Double
            Try
                Do
                    SyncLock blocco
                        If gen <> generazione Then Return True
                        If inPausa <> fermo Then
                            fermo = inPausa
                            If fermo Then orologio.Stop() Else orologio.Start()
                            If voceAlta IsNot Nothing AndAlso Not voceAlta.HasExited Then InviaSegnale(voceAlta.Id, If(fermo, SIGSTOP, SIGCONT))
                        End If
                        Threading.Monitor.Wait(blocco, 20)
                    End SyncLock
                    trascorso = orologio.Elapsed.TotalSeconds
                    While detta < parole.Count AndAlso parole(detta) <= trascorso / durata * testo.Length
                        Dim posizione As Integer = parole(detta)
                        contesto.Post(Sub(s) RaiseEvent SpeakProgress(Me, New SpeakProgressEventArgs(posizione)), Nothing)
                        detta += 1
                    End While
                Loop Until trascorso >= durata AndAlso (voceAlta Is Nothing OrElse voceAlta.HasExited)
            Finally
                If voceAlta IsNot Nothing AndAlso Not voceAlta.HasExited Then
                    InviaSegnale(voceAlta.Id, SIGCONT)
                    voceAlta.Kill()
                End If
            End Try
            Return False
        End Function

        Private Shared Function Avvia(argomenti As String, testo As String) As Diagnostics.Process
            Dim info As New Diagnostics.ProcessStartInfo("espeak-ng", argomenti) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
            Dim processo As Diagnostics.Process = Diagnostics.Process.Start(info)
            processo.StandardError.ReadToEndAsync()
            If testo IsNot Nothing Then
                processo.StandardInput.Write(testo)
            End If
            processo.StandardInput.Close()
            Return processo
        End Function

        Private Shared Function EseguiBinario(argomenti As String, testo As String) As Byte()
            Using processo As Diagnostics.Process = Avvia(argomenti, testo), uscita As New IO.MemoryStream
                processo.StandardOutput.BaseStream.CopyTo(uscita)
                processo.WaitForExit()
                Return uscita.ToArray()
            End Using
        End Function

        Private Shared Function Esegui(argomenti As String) As String
            Return Text.Encoding.UTF8.GetString(EseguiBinario(argomenti, Nothing))
        End Function

    End Class

End Namespace
