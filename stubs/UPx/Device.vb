' STAND-IN, not the real product: the simulated audio analyzer behind UPx.Application. It parses
' SCPI text, keeps the settings that commands make, an error queue and the measurement timing,
' and answers queries from its state and from the signal models in Simulation.vb.
' The delay of the simulated speech path is read from the environment variable
' UPX_PATH_DELAY_MS (milliseconds, default 100) when a measurement starts.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text
Imports System.Text.RegularExpressions

Namespace UPx

    Friend Class Command
        Public Text As String
        Public Key As String          ' short-form nodes with their suffixes (1 dropped): SENS:VOLT:RANG2:VAL
        Public Base As String         ' the same without suffixes: SENS:VOLT:RANG:VAL
        Public Nodes As String()
        Public Suffixes As String()   ' as sent, "" when none
        Public Param As String = ""
        Public IsQuery As Boolean
    End Class

    Friend Class Pending
        Public Cmd As Command
        Public Due As DateTime
    End Class

    Friend Class Device
        Public Const DelayVariable As String = "UPX_PATH_DELAY_MS"

        ' Header words in long form; the upper-case part is the short form.
        Private Const Words As String =
            "SYSTem ERRor PROFile CLIPboard DISPlay SCPiupdate STATus OPERation CONDition EVENt NTRansition PTRansition " &
            "XQUEstionable INITiate CONTinuous FORCe IMMediate OUTPut CHANnel BANDwidth MODE FILTer INPut TYPE SOURce " &
            "FUNCtion VOLTage TOTal REFerence EQUalize STATe PLAY TIME SCALepktofs RESTart SWEep CONTrol FREQuency STARt " &
            "STOP POINts SENSe DATA POLQa PESQ AUTO AVERaging BAND GAIN DEGLevel REFLevel AVGDelay MINDelay MAXDelay " &
            "ATTEnuation SNRRef SNRDeg REFSpratio DEGSpratio ACCording RECOrd LENGth MMODe REFChannel APERture SETTling " &
            "NOTCh SELect UFILter FNAMe PASSb RANGe VALue INTVtime UNIT TRIGger TRCLength DELay MMEMory LOAD STORe " &
            "ARBitrary PWAVeform OEQualize REFFile STAS EQUalization MODify TRACe WAVeform COUNt AX AY BY SWP_AX SWP_AY " &
            "A B X TOP BOTTom YSOurce LABel USER RIGHt SCALing SHOW HCOPy DESTination GSIZe AUXiliaries SPEaker VOLume " &
            "PHONes AUDMonitor AAUXout"

        ' Settings (suffixes stripped). Numbers carry the unit they are kept in.
        Private Const BoolKeys As String = " OUTP SOUR:VOLT:EQU:STAT SOUR:PLAY:SCAL SENS:FUNC:POLQ:AUTO SENS:FUNC:POLQ:AVER " &
            "SENS:NOTC AUX:SPE AUX:PHON AUX:AUDM SYST:DISP:SCP DISP:SWE:SHOW MMEM:SWE:EQU:MOD DISP:SWE:A:UNIT:AUTO " &
            "DISP:SWE:X:UNIT:AUTO DISP:SWE:A:LAB:AUTO DISP:SWE:X:LAB:AUTO "
        Private Const NumKeys As String = " SOUR:VOLT=V SOUR:VOLT:REF=V SOUR:VOLT:TOT=DBR SOUR:FREQ=HZ SOUR:SWE:FREQ:STAR=HZ " &
            "SOUR:SWE:FREQ:STOP=HZ SOUR:SWE:FREQ:POIN=N SENS:FREQ=HZ SENS:UFIL:PASS=HZ SENS:VOLT:RANG:VAL=V SENS:VOLT:INTV=S " &
            "SENS:VOLT:APER=S SENS:REF=DBV SENS:TRIG:TRCL=S TRIG:DEL=S SENS:FUNC:POLQ:GAIN=DB AUX:SPE:VOL=N STAT:XQUE:NTR=N " &
            "STAT:XQUE:PTR=N STAT:OPER:NTR=N STAT:OPER:PTR=N DISP:SWE:A:TOP=X DISP:SWE:A:BOTT=X DISP:SWE:X:RIGH=X " &
            "DISP:SWE:A:REF:VAL=X "
        Private Const ChanKeys As String = " OUTP:CHAN INP:CHAN AUX:SPE:CHAN "
        Private Const FileKeys As String = " MMEM:LOAD:ARB MMEM:LOAD:PWAV MMEM:LOAD:POLQ:REFF MMEM:LOAD:OEQ SENS:UFIL:FNAM SYST:PROF:CLIP "
        Private Const TextKeys As String = " OUTP:BAND:MODE INP:TYPE INP:FILT SOUR:FUNC SOUR:FILT SOUR:PLAY:REST SOUR:PLAY:MODE " &
            "SOUR:SWE:CONT SENS:FUNC SENS:FUNC:POLQ:BAND SENS:FUNC:POLQ:REFC SENS:FUNC:PESQ:ACC SENS:FUNC:MMOD " &
            "SENS:FUNC:APER:MODE SENS:FUNC:SETT:MODE SENS:BAND:MODE SENS:FREQ:SEL SENS:FILT SENS:UFIL SENS:VOLT:INTV:MODE " &
            "SENS:UNIT MMEM:SWE:STAS DISP:SWE:A:YSO DISP:SWE:B:YSO DISP:SWE:X:SOUR DISP:SWE:X:SCAL DISP:SWE:A:UNIT:USER " &
            "DISP:SWE:X:UNIT:USER DISP:SWE:A:LAB:USER DISP:SWE:X:LAB:USER DISP:WAV:A:YSO DISP:WAV:B:YSO HCOP:SOUR HCOP:DEST " &
            "HCOP:GSIZ AUX:SPE:SOUR AUX:AAUX "
        Private Const ActionKeys As String = " *CLS *ESE *WAI *OPC *RST INIT:CONT INIT:FORC HCOP:IMM MMEM:LOAD:STAT MMEM:STOR:STAT " &
            "MMEM:STOR:PWAV MMEM:SWE:STOR TRAC:SWE:STOR:AX TRAC:SWE:STOR:AY "
        Private Const QueryKeys As String = " SYST:ERR *IDN *OPT *OPC STAT:OPER:COND STAT:XQUE:EVEN STAT:XQUE:COND SENS:DATA " &
            "TRAC:LOAD:SWP_AX TRAC:LOAD:SWP_AY TRAC:WAV:LOAD:AY TRAC:WAV:LOAD:BY TRAC:WAV:LOAD:COUN:AY TRAC:WAV:LOAD:COUN:BY " &
            "SOUR:PLAY:TIME SENS:FUNC:RECO:LENG MMEM:STOR:PWAV "
        Private Const ResultNodes As String = " DEGL REFL AVGD MIND MAXD ATTE SNRR SNRD REFS DEGS "

        ' The state after *RST or before a setup file is applied.
        Private Const DefaultState As String =
            "OUTP=OFF|OUTP:CHAN=CH1|INP:CHAN=CH1|INP:TYPE=BAL|INP2:TYPE=BAL|INP:FILT=OFF|SOUR:FUNC=SINE|SOUR:VOLT=0.1|" &
            "SOUR:FREQ=1000|SOUR:VOLT:REF=1|SOUR:VOLT:TOT=0|SOUR:VOLT:EQU:STAT=OFF|SOUR:PLAY:SCAL=OFF|SOUR:PLAY:REST=OFF|" &
            "SOUR:PLAY:MODE=TOS|SOUR:SWE:CONT=OFF|SOUR:SWE:FREQ:STAR=100|SOUR:SWE:FREQ:STOP=10000|SOUR:SWE:FREQ:POIN=31|" &
            "SENS:FUNC=RMS|SENS:FUNC:POLQ:AUTO=OFF|SENS:FUNC:POLQ:AVER=OFF|SENS:FUNC:POLQ:BAND=SWB|SENS:FUNC:POLQ:GAIN=0|" &
            "SENS:FUNC:POLQ:REFC=GEN|SENS:FUNC:PESQ:ACC=MP8622|SENS:FUNC:MMOD=DUT|SENS:UNIT=V|SENS:REF=0|SENS:REF2=0|" &
            "SENS:VOLT:RANG:VAL=10|SENS:VOLT:RANG2:VAL=10|SENS7:TRIG:TRCL=1|TRIG:DEL=0|DISP:WAV:A:YSO=LEV1|DISP:WAV:B:YSO=LEV2|" &
            "HCOP:DEST=CLIP|HCOP:GSIZ='320 x 240'|AUX:SPE:VOL=-20|AUX:SPE=OFF|AUX:PHON=OFF|AUX:AUDM=OFF|MMEM:LOAD:ARB=''|" &
            "MMEM:LOAD:PWAV=''|MMEM:LOAD:POLQ:REFF=''|MMEM:LOAD:OEQ=''|SYST:PROF:CLIP='DEFAULT'"

        Private Shared ReadOnly ShortOf As New Dictionary(Of String, String)
        Private Shared ReadOnly Defaults As New Dictionary(Of String, String)
        Private Shared ReadOnly NodeRx As New Regex("^([A-Za-z_]+?)(\d*)$")
        Private Shared ReadOnly NumRx As New Regex("^([-+]?(\d+([.,]\d*)?|[.,]\d+)([eE][-+]?\d+)?)\s*([A-Za-z]*)$")

        Private ReadOnly _state As New Dictionary(Of String, String)
        Private ReadOnly _errors As New Queue(Of String)
        Private ReadOnly _replies As New Queue(Of Pending)
        Private ReadOnly _rnd As New Random()
        Private ReadOnly _ufil As New Dictionary(Of String, Double())
        Private ReadOnly _profile As New Dictionary(Of String, String)
        Private _busyUntil, _holdUntil As DateTime
        Private _run As Run
        Private _arb, _pwav, _reff As WavData
        Private _arb48 As Double()
        Private _eqF, _eqDb As Double()
        Private _traceX, _traceY As Double()
        Private _storedPwav As String = "''"
        Private _setupDir As String = ""
        Private _depth As Integer

        Shared Sub New()
            For Each w As String In Words.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim s As String = New String(w.TakeWhile(Function(c) Char.IsUpper(c) OrElse c = "_"c).ToArray())
                ShortOf(w.ToUpperInvariant()) = s
                ShortOf(s) = s
            Next
            For Each kv As String In DefaultState.Split("|"c)
                Dim i As Integer = kv.IndexOf("="c)
                Defaults(kv.Substring(0, i)) = kv.Substring(i + 1)
            Next
        End Sub

        Public Sub New()
            SetProfile(Nothing)
        End Sub

#Region " Messages "

        Public Sub Write(msg As String)
            ' Every part between semicolons is parsed from the root of the command tree. In
            ' "SOUR:FREQ 1000;VOLT 0.5" the second part becomes the root header VOLT, which is no
            ' key here and is queued as -113. SCPI instead reads a part without a leading colon
            ' under the path of the part before it, so there that part means SOUR:VOLT 0.5.
            For Each part As String In SplitParts(msg)
                If part.Trim() <> "" Then Exec(part, False)
            Next
        End Sub

        Public ReadOnly Property HasReply As Boolean
            Get
                Return _replies.Count > 0
            End Get
        End Property

        Public ReadOnly Property NextDue As DateTime
            Get
                Return _replies.Peek().Due
            End Get
        End Property

        Public Function ReadReply() As String
            Dim c As Command = _replies.Dequeue().Cmd
            Dim r As String
            Try
                r = Answer(c)
            Catch ex As Exception
                AddError(-300, "Device-specific error", c.Text & ": " & ex.Message)
                r = "0"
            End Try
            If String.IsNullOrEmpty(r) Then r = "0"
            Return r
        End Function

        Private Sub Exec(part As String, fromFile As Boolean)
            Dim c As Command = Parse(part)
            Dim known As Boolean = c IsNot Nothing AndAlso (IsSetting(c.Base) OrElse
                If(c.IsQuery, Has(QueryKeys, c.Base) OrElse IsResult(c), Has(ActionKeys, c.Base)))
            If Not known Then
                AddError(-113, "Undefined header", part.Trim())
            ElseIf c.IsQuery Then
                If fromFile Then
                    AddError(-200, "Execution error", "query in a setup file: " & part.Trim())
                Else
                    _replies.Enqueue(New Pending With {.Cmd = c, .Due = If(_holdUntil > DateTime.Now, _holdUntil, DateTime.Now)})
                End If
            Else
                Try
                    DoCommand(c)
                Catch ex As Exception
                    AddError(-300, "Device-specific error", c.Text & ": " & ex.Message)
                End Try
            End If
        End Sub

        Private Shared Function SplitParts(msg As String) As List(Of String)
            Dim parts As New List(Of String), sb As New StringBuilder(), q As Char = ChrW(0)
            For Each ch As Char In If(msg, "")
                If q <> ChrW(0) Then
                    If ch = q Then q = ChrW(0)
                ElseIf ch = "'"c OrElse ch = """"c Then
                    q = ch
                ElseIf ch = ";"c Then
                    parts.Add(sb.ToString())
                    sb.Clear()
                    Continue For
                End If
                sb.Append(ch)
            Next
            parts.Add(sb.ToString())
            Return parts
        End Function

        Private Shared Function Parse(part As String) As Command
            Dim t As String = part.Trim()
            Dim sp As Integer = t.IndexOfAny(New Char() {" "c, ControlChars.Tab})
            Dim head As String = If(sp < 0, t, t.Substring(0, sp))
            Dim c As New Command With {.Text = t, .Param = If(sp < 0, "", t.Substring(sp + 1).Trim())}
            If head.EndsWith("?") Then
                c.IsQuery = True
                head = head.Substring(0, head.Length - 1)
            End If
            If head.StartsWith("*") Then
                c.Key = head.ToUpperInvariant()
                c.Base = c.Key
                c.Nodes = New String() {c.Key}
                c.Suffixes = New String() {""}
                Return c
            End If
            If head.StartsWith(":") Then head = head.Substring(1)
            Dim parts As String() = head.Split(":"c)
            ReDim c.Nodes(parts.Length - 1)
            ReDim c.Suffixes(parts.Length - 1)
            Dim key As New StringBuilder()
            For i As Integer = 0 To parts.Length - 1
                Dim m As Match = NodeRx.Match(parts(i))
                If Not m.Success OrElse Not ShortOf.ContainsKey(m.Groups(1).Value.ToUpperInvariant()) Then Return Nothing
                c.Nodes(i) = ShortOf(m.Groups(1).Value.ToUpperInvariant())
                c.Suffixes(i) = m.Groups(2).Value
                If i > 0 Then key.Append(":")
                key.Append(c.Nodes(i)).Append(If(c.Suffixes(i) = "1", "", c.Suffixes(i)))
            Next
            c.Base = String.Join(":", c.Nodes)
            c.Key = key.ToString()
            Return c
        End Function

        Private Shared Function Has(list As String, key As String) As Boolean
            Return list.Contains(" " & key & " ")
        End Function

        Private Shared Function IsSetting(b As String) As Boolean
            Return Has(BoolKeys, b) OrElse NumUnit(b) <> "" OrElse Has(ChanKeys, b) OrElse Has(FileKeys, b) OrElse Has(TextKeys, b)
        End Function

        Private Shared Function NumUnit(b As String) As String
            Dim i As Integer = NumKeys.IndexOf(" " & b & "=")
            If i < 0 Then Return ""
            i += b.Length + 2
            Return NumKeys.Substring(i, NumKeys.IndexOf(" "c, i) - i)
        End Function

        Private Shared Function IsResult(c As Command) As Boolean
            Return c.Nodes.Length = 4 AndAlso c.Nodes(0) = "SENS" AndAlso c.Nodes(1) = "FUNC" AndAlso
                   (c.Nodes(2) = "POLQ" OrElse c.Nodes(2) = "PESQ") AndAlso Has(ResultNodes, c.Nodes(3))
        End Function

        Private Sub AddError(code As Integer, text As String, detail As String)
            ' From the 21st unread error on, errors are dropped and the queue stays as it is, so
            ' SYST:ERR? shows no sign of the loss. Under SCPI, a full queue instead has its newest
            ' entry replaced by -350,"Queue overflow".
            If _errors.Count < 20 Then _errors.Enqueue(code.ToString(Inv) & ",""" & text & ";" & detail.Replace("""", "'") & """")
        End Sub

#End Region

#Region " State "

        Private Function GetS(k As String) As String
            Dim v As String = Nothing
            If _state.TryGetValue(k, v) OrElse Defaults.TryGetValue(k, v) Then Return v
            Return ""
        End Function

        Private Function GetD(k As String) As Double
            Dim v As Double
            Return If(Double.TryParse(GetS(k), NumberStyles.Float, Inv, v), v, 0)
        End Function

        ' Key for channel n: "#" stands for the suffix, none for channel 1.
        Private Shared Function K(pattern As String, n As Integer) As String
            Return pattern.Replace("#", If(n = 1, "", n.ToString(Inv)))
        End Function

        Private Function InChan() As Integer
            Return If(GetS("INP:CHAN").EndsWith("2"), 2, 1)
        End Function

        Private Shared Function F(x As Double) As String
            If Double.IsNaN(x) OrElse Double.IsInfinity(x) Then Return "9.91E+37"
            Return x.ToString("G7", Inv)
        End Function

        Private Shared Function Unquote(p As String) As String
            Dim t As String = p.Trim()
            If t.Length >= 2 AndAlso (t(0) = "'"c OrElse t(0) = """"c) AndAlso t(t.Length - 1) = t(0) Then
                Return t.Substring(1, t.Length - 2).Replace(New String(t(0), 2), t(0).ToString())
            End If
            Return t
        End Function

        Private Shared Function ParseNum(p As String, ByRef x As Double, ByRef unit As String) As Boolean
            Dim m As Match = NumRx.Match(p.Trim())
            If Not m.Success Then Return False
            ' A comma is taken as the decimal point, so "1,5 V" sets 1.5 V; under SCPI a comma
            ' separates parameters and the decimal point is always a period.
            x = Double.Parse(m.Groups(1).Value.Replace(","c, "."c), NumberStyles.Float, Inv)
            unit = m.Groups(5).Value.ToUpperInvariant()
            Return True
        End Function

        ' Converts a number with its unit to the unit a setting is kept in; NaN if they don't fit.
        Private Function ToBase(kind As String, x As Double, u As String) As Double
            Select Case kind
                Case "V"
                    Select Case u
                        Case "", "V" : Return x
                        Case "MV" : Return x / 1000
                        Case "UV" : Return x / 1000000.0
                        Case "DBV" : Return Math.Pow(10, x / 20)
                    End Select
                Case "DBR"
                    Dim vref As Double = Math.Max(GetD("SOUR:VOLT:REF"), 1.0E-12)
                    Select Case u
                        Case "", "DBR", "DB" : Return x
                        Case "DBV" : Return x - 20 * Math.Log10(vref)
                        Case "V" : Return 20 * Math.Log10(x / vref)
                        Case "MV" : Return 20 * Math.Log10(x / 1000 / vref)
                    End Select
                Case "DBV"
                    Select Case u
                        Case "", "DBV" : Return x
                        Case "V" : Return 20 * Math.Log10(x)
                        Case "MV" : Return 20 * Math.Log10(x / 1000)
                    End Select
                Case "HZ"
                    If u = "" OrElse u = "HZ" Then Return x
                    If u = "KHZ" Then Return x * 1000
                Case "S"
                    If u = "" OrElse u = "S" Then Return x
                    If u = "MS" Then Return x / 1000
                Case "DB"
                    If u = "" OrElse u = "DB" Then Return x
                Case "N"
                    If u = "" Then Return x
                Case Else
                    Return x
            End Select
            Return Double.NaN
        End Function

        Private Sub SetSetting(c As Command)
            Dim b As String = c.Base, p As String = c.Param, v As String
            If p = "" Then
                AddError(-109, "Missing parameter", c.Text)
                Return
            End If
            If Has(BoolKeys, b) Then
                Select Case p.ToUpperInvariant()
                    ' Booleans are kept as ON or OFF and are answered to a query that way, so
                    ' "OUTP?" gives OFF after *RST. SCPI has the query of a boolean setting answer
                    ' 1 or 0.
                    Case "ON", "1" : v = "ON"
                    Case "OFF", "0" : v = "OFF"
                    Case Else
                        AddError(-224, "Illegal parameter value", c.Text)
                        Return
                End Select
            ElseIf NumUnit(b) <> "" Then
                Dim x As Double, u As String = ""
                If Not ParseNum(p, x, u) Then
                    AddError(-104, "Data type error", c.Text)
                    Return
                End If
                x = ToBase(NumUnit(b), x, u)
                Dim bad As Boolean = Double.IsNaN(x) OrElse Double.IsInfinity(x) OrElse
                    (b = "AUX:SPE:VOL" AndAlso (x < -120 OrElse x > 0)) OrElse
                    ((b = "SENS:TRIG:TRCL" OrElse b = "SOUR:SWE:FREQ:POIN" OrElse b = "SOUR:VOLT:REF") AndAlso x <= 0)
                If bad Then
                    AddError(-224, "Illegal parameter value", c.Text)
                    Return
                End If
                v = F(x)
            ElseIf Has(ChanKeys, b) Then
                v = p.ToUpperInvariant()
                If v <> "CH1" AndAlso v <> "CH2" Then
                    AddError(-224, "Illegal parameter value", c.Text)
                    Return
                End If
            ElseIf Has(FileKeys, b) Then
                Dim name As String = Unquote(p)
                ' In a setup file, a name not found as given names the file beside the setup file.
                If _depth > 0 AndAlso name <> "" AndAlso FindFile(name) Is Nothing AndAlso
                   FindFile(IO.Path.Combine(_setupDir, name)) IsNot Nothing Then name = IO.Path.Combine(_setupDir, name)
                If Not LoadFileSetting(b, c.Key, name) Then Return
                v = "'" & name.Replace("'", "''") & "'"
            Else
                v = If(p.StartsWith("'") OrElse p.StartsWith(""""), p, p.ToUpperInvariant())
                If b = "SENS:FUNC" AndAlso v.StartsWith("POLQ") Then v = "POLQA"
                Dim w, h As Integer
                If b = "HCOP:GSIZ" AndAlso Not ParseSize(v, w, h) Then
                    AddError(-224, "Illegal parameter value", c.Text)
                    Return
                End If
            End If
            _state(c.Key) = v
        End Sub

        ' Reads the file that a file setting names; queues an error and returns False if it can't.
        Private Function LoadFileSetting(b As String, key As String, path As String) As Boolean
            If b = "SYST:PROF:CLIP" Then Return SetProfile(path)
            If path = "" Then
                Select Case b
                    Case "MMEM:LOAD:ARB" : _arb = Nothing : _arb48 = Nothing
                    Case "MMEM:LOAD:PWAV" : _pwav = Nothing
                    Case "MMEM:LOAD:POLQ:REFF" : _reff = Nothing
                    Case "MMEM:LOAD:OEQ" : _eqF = Nothing : _eqDb = Nothing
                    Case Else : _ufil.Remove(key)
                End Select
                Return True
            End If
            Dim file As String = FindFile(path)
            If file Is Nothing Then
                AddError(-256, "File name not found", path)
                Return False
            End If
            Try
                Select Case b
                    Case "MMEM:LOAD:ARB"
                        _arb = ReadWav(file)
                        _arb48 = Nothing
                    Case "MMEM:LOAD:PWAV" : _pwav = ReadWav(file)
                    Case "MMEM:LOAD:POLQ:REFF" : _reff = ReadWav(file)
                    Case "MMEM:LOAD:OEQ"
                        ReadEq(file, _eqF, _eqDb)
                        If _eqF.Length = 0 Then Throw New InvalidDataException("no frequency/correction lines")
                    Case Else
                        Dim co As New List(Of Double)
                        For Each line As String In IO.File.ReadAllLines(file)
                            Dim x As Double
                            For Each tok As String In line.Split(New Char() {" "c, ControlChars.Tab, ","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                                If tok.StartsWith("#") Then Exit For
                                If Not Double.TryParse(tok, NumberStyles.Float, Inv, x) Then Throw New InvalidDataException("not a number: " & tok)
                                co.Add(x)
                            Next
                        Next
                        If co.Count = 0 Then Throw New InvalidDataException("no filter coefficients")
                        _ufil(key) = co.ToArray()
                End Select
            Catch ex As Exception
                AddError(-257, "File name error", path & ": " & ex.Message)
                Return False
            End Try
            Return True
        End Function

        ' Hard-copy profile: built-in DEFAULT, or a text file of "BACKGROUND|TRACE|GRID <colour>" and
        ' "WIDTH <pixels>" lines.
        Private Function SetProfile(path As String) As Boolean
            Dim p As New Dictionary(Of String, String) From {{"BACKGROUND", "White"}, {"TRACE", "Blue"}, {"GRID", "LightGray"}, {"WIDTH", "1"}}
            If Not String.IsNullOrEmpty(path) AndAlso path.IndexOfAny(New Char() {"/"c, "\"c, "."c}) >= 0 Then
                Dim file As String = FindFile(path)
                If file Is Nothing Then
                    AddError(-256, "File name not found", path)
                    Return False
                End If
                For Each line As String In IO.File.ReadAllLines(file)
                    Dim t As String() = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                    If t.Length = 0 OrElse t(0).StartsWith("#") Then Continue For
                    Dim key As String = t(0).ToUpperInvariant()
                    Dim ok As Boolean = t.Length = 2 AndAlso p.ContainsKey(key) AndAlso
                        If(key = "WIDTH", Val(t(1)) >= 1, Drawing.Color.FromName(t(1)).IsKnownColor)
                    If Not ok Then
                        AddError(-257, "File name error", path & ": bad profile line '" & line.Trim() & "'")
                        Return False
                    End If
                    p(key) = t(1)
                Next
            End If
            _profile.Clear()
            For Each kv In p
                _profile(kv.Key) = kv.Value
            Next
            Return True
        End Function

        Private Shared Function ParseSize(s As String, ByRef w As Integer, ByRef h As Integer) As Boolean
            Dim m As Match = Regex.Match(s, "(\d+)\s*[xX*]\s*(\d+)")
            If Not m.Success Then Return False
            w = Math.Min(4000, CInt(m.Groups(1).Value))
            h = Math.Min(4000, CInt(m.Groups(2).Value))
            Return w > 0 AndAlso h > 0
        End Function

        ' A setup recall replaces the whole setup; system settings (SYST:...) stay.
        Private Sub Reset()
            Dim keep As List(Of KeyValuePair(Of String, String)) = _state.Where(Function(kv) kv.Key.StartsWith("SYST:")).ToList()
            _state.Clear()
            For Each kv In keep
                _state(kv.Key) = kv.Value
            Next
            _arb = Nothing : _arb48 = Nothing : _pwav = Nothing : _reff = Nothing
            _eqF = Nothing : _eqDb = Nothing
            _ufil.Clear()
        End Sub

        ' A setup file is a text file of commands, one a line; empty lines and "#" lines are skipped.
        Private Sub LoadState(path As String)
            Dim file As String = FindFile(path)
            If file Is Nothing Then
                AddError(-256, "File name not found", path)
                Return
            End If
            If _depth > 4 Then
                AddError(-200, "Execution error", "setup files nested too deep: " & path)
                Return
            End If
            Dim lines As String() = IO.File.ReadAllLines(file)
            Reset()
            Dim outer As String = _setupDir
            _setupDir = IO.Path.GetDirectoryName(file)
            _depth += 1
            Try
                For Each line As String In lines
                    Dim t As String = line.Trim()
                    If t = "" OrElse t.StartsWith("#") Then Continue For
                    For Each part As String In SplitParts(t)
                        If part.Trim() <> "" Then Exec(part, True)
                    Next
                Next
            Finally
                _depth -= 1
                _setupDir = outer
            End Try
        End Sub

        Private Sub StoreState(path As String)
            Dim sb As New StringBuilder("# UPx stand-in setup: one command a line" & vbCrLf)
            For Each kv In _state
                If Not kv.Key.StartsWith("SYST:") Then sb.Append(kv.Key).Append(" ").Append(kv.Value).Append(vbCrLf)
            Next
            MakeFolderFor(path)
            File.WriteAllText(path, sb.ToString())
        End Sub

#End Region

#Region " Commands and queries "

        Private Sub DoCommand(c As Command)
            Select Case c.Base
                Case "*CLS" : _errors.Clear()
                ' *ESE and *OPC are accepted and change nothing. IEEE 488.2 has *ESE set the
                ' standard event status enable mask and *OPC set the operation complete bit once
                ' pending operations end. A *ESE? query is no known header here and is queued as
                ' -113.
                Case "*ESE", "*OPC"
                ' *WAI here only moves the due time of replies to queries sent after it to the end
                ' of the running measurement; commands written after it still take effect at once.
                ' Under IEEE 488.2, *WAI holds back every later command and query alike until
                ' pending operations have finished.
                Case "*WAI" : If _busyUntil > _holdUntil Then _holdUntil = _busyUntil
                Case "*RST" : Reset()
                Case "INIT:CONT"
                    Select Case c.Param.ToUpperInvariant()
                        Case "OFF", "ON", "RST", "0", "1" : StartRun()
                        Case Else : AddError(-224, "Illegal parameter value", c.Text)
                    End Select
                Case "INIT:FORC"
                    _busyUntil = DateTime.Now
                    _holdUntil = DateTime.Now
                Case "HCOP:IMM" : HardCopy()
                Case "TRAC:SWE:STOR:AX" : _traceX = ParseList(c.Param)
                Case "TRAC:SWE:STOR:AY" : _traceY = ParseList(c.Param)
                Case Else
                    If Not IsSetting(c.Base) AndAlso Unquote(c.Param) = "" Then
                        AddError(-109, "Missing parameter", c.Text)
                        Return
                    End If
                    Select Case c.Base
                        Case "MMEM:LOAD:STAT" : LoadState(Unquote(c.Param))
                        Case "MMEM:STOR:STAT" : StoreState(Unquote(c.Param))
                        Case "MMEM:STOR:PWAV" : StoreDegraded(Unquote(c.Param))
                        Case "MMEM:SWE:STOR" : StoreSweep(Unquote(c.Param))
                        Case Else : SetSetting(c)
                    End Select
            End Select
        End Sub

        Private Shared Function ParseList(p As String) As Double()
            Return p.Split(","c).Select(Function(s)
                                            Dim v As Double
                                            Double.TryParse(s.Trim(), NumberStyles.Float, Inv, v)
                                            Return v
                                        End Function).ToArray()
        End Function

        Private Function Answer(c As Command) As String
            If IsResult(c) Then Return ResultReply(c.Nodes(3))
            Select Case c.Base
                Case "SYST:ERR" : Return If(_errors.Count = 0, "0,""No error""", _errors.Dequeue())
                Case "*IDN" : Return "SELDANOR,UPx-SIM,100000/001,1.0.0-3.4.1"
                Case "*OPT" : Return "B2,K1,K9"
                Case "*OPC" : Return "1"
                Case "STAT:OPER:COND" : Return If(DateTime.Now < _busyUntil, "24", "0")
                Case "STAT:XQUE:EVEN", "STAT:XQUE:COND" : Return "0"
                Case "SOUR:PLAY:TIME" : Return If(_arb Is Nothing OrElse _arb.Samples.Length = 0, "1", F(_arb.Seconds()))
                Case "MMEM:STOR:PWAV" : Return _storedPwav
                Case "SENS:FUNC:RECO:LENG" : Return F(Math.Round(CurrentRun("MOS").Mos.Length, 3))
                Case "SENS:DATA"
                    Dim n As Integer = If(c.Suffixes(1) = "", InChan(), If(c.Suffixes(1) = "2", 2, 1))
                    Return DataReading(n)
                Case "TRAC:LOAD:SWP_AX"
                    Return String.Join(",", CurrentRun("SWEEP").SwF.Select(Function(v) v.ToString("0.##", Inv)))
                Case "TRAC:LOAD:SWP_AY"
                    Dim r As Run = CurrentRun("SWEEP")
                    Return String.Join(",", r.SwV.Select(Function(v) ToUnit(v, r.SwCh).ToString("0.###", Inv)))
                Case "TRAC:WAV:LOAD:AY", "TRAC:WAV:LOAD:BY"
                    Return String.Join(",", Trace(c.Nodes(3).Substring(0, 1)).Select(Function(v) v.ToString("G6", Inv)))
                Case "TRAC:WAV:LOAD:COUN:AY", "TRAC:WAV:LOAD:COUN:BY"
                    Return TraceCount().ToString(Inv)
                Case "SENS:FUNC:POLQ:GAIN"
                    If GetS("SENS:FUNC:POLQ:AUTO") = "ON" AndAlso _run IsNot Nothing AndAlso _run.Mos IsNot Nothing Then Return F(GainEff(_run.Mos))
            End Select
            Return GetS(c.Key)
        End Function

#End Region

#Region " Measurements "

        Private Function PathDelayMs() As Double
            Dim s As String = Environment.GetEnvironmentVariable(DelayVariable)
            Dim v As Double
            If Not String.IsNullOrEmpty(s) AndAlso Double.TryParse(s.Trim(), NumberStyles.Float, Inv, v) AndAlso v >= 0 AndAlso v <= 2000 Then Return v
            Return 100
        End Function

        Private Function IsMosFunction() As Boolean
            Return GetS("SENS:FUNC") = "POLQA" OrElse GetS("SENS:FUNC") = "PESQ"
        End Function

        ' INIT: runs a measurement; STAT:OPER:COND? shows it busy for a while after the results exist.
        Private Sub StartRun()
            Dim r As Run = MakeRun("")
            Dim secs As Double
            Select Case r.Kind
                Case "MOS" : secs = If(r.Mos.Offline, 0.5, 1.0)
                Case "SWEEP" : secs = 0.6
                Case Else : secs = If(IsPlay(), 0.5, 0.15)
            End Select
            _run = r
            _busyUntil = DateTime.Now.AddSeconds(secs)
        End Sub

        ' The last run if it has the kind asked for ("" = any), else one made now from the state.
        Private Function CurrentRun(kind As String) As Run
            If _run Is Nothing OrElse (kind <> "" AndAlso _run.Kind <> kind) Then _run = MakeRun(kind)
            Return _run
        End Function

        Private Function MakeRun(kind As String) As Run
            Dim r As New Run With {.DelayMs = PathDelayMs(), .Seed = _rnd.Next()}
            If kind = "" Then kind = If(IsMosFunction(), "MOS", If(GetS("SOUR:SWE:CONT").StartsWith("A"), "SWEEP", "LEVEL"))
            r.Kind = kind
            Dim rng As New Random(r.Seed)
            For n As Integer = 1 To 2
                InputLevel(n, SineFreq(), r.Vrms(n), r.Vpeak(n))
                Dim j As Double = Math.Pow(10, (rng.NextDouble() - 0.5) * 0.02 / 20)
                r.Vrms(n) *= j
                r.Vpeak(n) *= j
            Next
            If kind = "SWEEP" Then
                Dim f0 As Double = Math.Max(1, GetD("SOUR:SWE:FREQ:STAR")), f1 As Double = GetD("SOUR:SWE:FREQ:STOP")
                If f1 <= f0 Then f1 = f0 * 10
                Dim np As Integer = Math.Max(2, Math.Min(1000, CInt(GetD("SOUR:SWE:FREQ:POIN"))))
                r.SwCh = InChan()
                ReDim r.SwF(np - 1)
                ReDim r.SwV(np - 1)
                For i As Integer = 0 To np - 1
                    r.SwF(i) = f0 * Math.Pow(f1 / f0, i / CDbl(np - 1))
                    Dim pk As Double
                    InputLevel(r.SwCh, r.SwF(i), r.SwV(i), pk)
                    r.SwV(i) *= Math.Pow(10, (rng.NextDouble() - 0.5) * 0.04 / 20)
                Next
            ElseIf kind = "MOS" Then
                r.Mos = MosRun(r, rng)
            End If
            Return r
        End Function

        Private Function GenOn() As Boolean
            Return GetS("OUTP") = "ON"
        End Function

        Private Function IsPlay() As Boolean
            Return GetS("SOUR:FUNC").StartsWith("PLAY") OrElse GetS("SOUR:FUNC").StartsWith("ARB")
        End Function

        Private Function SineFreq() As Double
            Return If(GetD("SOUR:FREQ") > 0, GetD("SOUR:FREQ"), 1000)
        End Function

        ' Played level relative to the play file's full scale, dB.
        Private Function PlayGainDb() As Double
            Dim g As Double = GetD("SOUR:VOLT:TOT")
            If GetS("SOUR:PLAY:SCAL") = "ON" AndAlso _arb IsNot Nothing AndAlso _arb.Peak() > 0 Then g -= 20 * Math.Log10(_arb.Peak())
            Return g
        End Function

        ' Volts at the generator output for a full-scale sample of the play file.
        Private Function PlayScale() As Double
            Return GetD("SOUR:VOLT:REF") * Math.Pow(10, PlayGainDb() / 20)
        End Function

        Private Function EqDb(f As Double) As Double
            If GetS("SOUR:VOLT:EQU:STAT") <> "ON" OrElse _eqF Is Nothing Then Return 0
            Return EqAt(_eqF, _eqDb, f)
        End Function

        ' RMS and peak volts at input n: an input typed GEN<k> sees the generator; otherwise the
        ' generator reaches it through mouth and microphone, and with the generator off the
        ' microphone sits in an acoustic calibrator (1 Pa).
        Private Sub InputLevel(n As Integer, f As Double, ByRef rms As Double, ByRef pk As Double)
            rms = 0
            pk = 0
            Dim gen As Boolean = GetS(K("INP#:TYPE", n)).StartsWith("GEN")
            If GenOn() Then
                If IsPlay() Then
                    f = 1000
                    If _arb IsNot Nothing Then
                        rms = PlayScale() * _arb.Rms()
                        pk = PlayScale() * _arb.Peak()
                    End If
                Else
                    rms = GetD("SOUR:VOLT") * Math.Pow(10, EqDb(f) / 20)
                    pk = rms * Math.Sqrt(2)
                End If
                If Not gen Then
                    rms *= PathFactor(n, f)
                    pk *= PathFactor(n, f)
                End If
            ElseIf Not gen Then
                rms = MicSens(n)
                pk = rms * Math.Sqrt(2)
            End If
            rms = Math.Sqrt(rms * rms + 1.0E-12)
            pk = Math.Max(pk, rms)
        End Sub

        ' A level in the unit set for channel n (SENS:UNIT, DBR relative to SENS:REF<n>).
        Private Function ToUnit(v As Double, n As Integer) As Double
            Dim u As String = If(_state.ContainsKey(K("SENS:UNIT#", n)), GetS(K("SENS:UNIT#", n)), GetS("SENS:UNIT"))
            Select Case u
                Case "MV" : Return v * 1000
                Case "DBV" : Return 20 * Math.Log10(v)
                Case "DBR" : Return 20 * Math.Log10(v) - GetD(K("SENS:REF#", n))
                Case "DBU" : Return 20 * Math.Log10(v / 0.774597)
                Case Else : Return v
            End Select
        End Function

        Private Function DataReading(n As Integer) As String
            If IsMosFunction() Then Return F(Math.Round(MosValue(CurrentRun("MOS").Mos), 3))
            Dim r As Run = CurrentRun("")
            Return F(Math.Round(ToUnit(If(GetS("SENS:FUNC").StartsWith("PEAK"), r.Vpeak(n), r.Vrms(n)), n), 4))
        End Function

        ' POLQA/PESQ: online, the play file goes through the simulated path; offline (a degraded
        ' file loaded and the generator off), the loaded file is analysed against the reference.
        Private Function MosRun(r As Run, rng As Random) As MosResult
            Dim ref As WavData = If(GetS("SENS:FUNC:POLQ:REFC").StartsWith("REFF") AndAlso _reff IsNot Nothing, _reff, _arb)
            Dim offline As Boolean = _pwav IsNot Nothing AndAlso Not GenOn()
            Dim deg As WavData
            If offline Then
                deg = _pwav
            Else
                Dim played As WavData = _arb
                If played Is Nothing OrElse Not GenOn() OrElse Not IsPlay() Then played = New WavData With {.Samples = New Double(47999) {}, .Rate = 48000}
                Dim fir As Double() = Nothing
                Dim filt As String = GetS("INP:FILT")
                If filt.StartsWith("UFIL") Then _ufil.TryGetValue("SENS:UFIL" & If(filt = "UFIL1", "", filt.Substring(4)) & ":FNAM", fir)
                deg = Degrade(played, PlayGainDb(), r.DelayMs, fir, rng)
            End If
            Dim m As MosResult = Analyze(If(ref, deg), deg)
            m.Offline = offline
            m.Deg = If(offline, Nothing, deg)
            m.Jitter = (rng.NextDouble() - 0.5) * 0.1
            Return m
        End Function

        Private Function GainEff(m As MosResult) As Double
            If GetS("SENS:FUNC:POLQ:AUTO") = "ON" Then Return Math.Round(-26 - m.DegRaw, 2)
            Return GetD("SENS:FUNC:POLQ:GAIN")
        End Function

        ' MOS from the measured noise of the degraded signal (its floor, or its difference from the
        ' reference, whichever is better), less a little for a level far from -26 dB.
        Private Function MosValue(m As MosResult) As Double
            Dim pesq As Boolean = GetS("SENS:FUNC") = "PESQ"
            Dim snr As Double = Math.Max(m.SnrDeg, m.SnrDiff)
            Dim v As Double = 1 + If(pesq, 2.95, 3.1) / (1 + Math.Exp(-(snr - 20) / 5)) -
                              0.03 * Math.Max(0, Math.Abs(m.DegRaw + GainEff(m) + 26) - 1) + m.Jitter
            Return Math.Max(1, Math.Min(If(pesq, 4.5, 4.75), v))
        End Function

        Private Function ResultReply(node As String) As String
            Dim m As MosResult = CurrentRun("MOS").Mos
            Select Case node
                Case "DEGL" : Return F(Math.Round(m.DegRaw + GainEff(m), 2))
                Case "REFL" : Return F(Math.Round(m.RefLevel, 2))
                Case "AVGD" : Return F(Math.Round(m.AvgDelay, 2))
                Case "MIND" : Return F(Math.Round(m.MinDelay, 2))
                Case "MAXD" : Return F(Math.Round(m.MaxDelay, 2))
                Case "ATTE" : Return F(Math.Round(m.RefLevel - m.DegRaw, 2))
                Case "SNRR" : Return F(Math.Round(m.SnrRef, 1))
                Case "SNRD" : Return F(Math.Round(m.SnrDeg, 1))
                Case "REFS" : Return F(Math.Round(m.SpRef, 1))
                Case Else : Return F(Math.Round(m.SpDeg, 1))
            End Select
        End Function

        Private Sub StoreDegraded(path As String)
            Dim m As MosResult = If(_run Is Nothing, Nothing, _run.Mos)
            If m Is Nothing OrElse m.Deg Is Nothing Then
                AddError(-221, "Settings conflict", "no degraded recording: " & path)
                Return
            End If
            Dim g As Double = Math.Pow(10, GainEff(m) / 20)
            WriteWav(path, m.Deg.Samples.Select(Function(v) v * g).ToArray(), m.Deg.Rate, 16)
            _storedPwav = "'" & path & "'"
        End Sub

        ' STAS EQUL: correction (dB) that flattens the last sweep to its 1 kHz level, added to the
        ' loaded equalization when MODify is on and equalizing; otherwise the trace itself.
        Private Sub StoreSweep(path As String)
            Dim r As Run = CurrentRun("SWEEP")
            Dim sb As New StringBuilder()
            If GetS("MMEM:SWE:STAS").StartsWith("EQU") Then
                Dim dbv As Double() = r.SwV.Select(Function(v) 20 * Math.Log10(v)).ToArray()
                Dim lref As Double = EqAt(r.SwF, dbv, 1000)
                Dim modify As Boolean = GetS("MMEM:SWE:EQU:MOD") = "ON" AndAlso
                                        GetS("SOUR:VOLT:EQU:STAT") = "ON" AndAlso _eqF IsNot Nothing
                For i As Integer = 0 To r.SwF.Length - 1
                    Dim corr As Double = lref - dbv(i) + If(modify, EqAt(_eqF, _eqDb, r.SwF(i)), 0)
                    corr = Math.Max(-30, Math.Min(30, corr))
                    sb.Append(r.SwF(i).ToString("0.##", Inv)).Append(vbTab).Append(corr.ToString("0.###", Inv)).Append(vbCrLf)
                Next
            Else
                For i As Integer = 0 To r.SwF.Length - 1
                    sb.Append(r.SwF(i).ToString("0.##", Inv)).Append(vbTab).Append(ToUnit(r.SwV(i), r.SwCh).ToString("0.###", Inv)).Append(vbCrLf)
                Next
            End If
            MakeFolderFor(path)
            File.WriteAllText(path, sb.ToString())
        End Sub

        Private Function TraceCount() As Integer
            Return Math.Max(1, Math.Min(48000 * 20, CInt(Math.Round(GetD("SENS7:TRIG:TRCL") * 48000))))
        End Function

        ' Generator output at 48 kHz from the start of the run.
        Private Function GenTrace(count As Integer) As Double()
            Dim g(count - 1) As Double
            If Not GenOn() Then Return g
            If IsPlay() Then
                If _arb Is Nothing OrElse _arb.Samples.Length = 0 Then Return g
                If _arb48 Is Nothing Then _arb48 = Resample(_arb.Samples, _arb.Rate, 48000)
                Dim sc As Double = PlayScale()
                Dim loops As Boolean = GetS("SOUR:PLAY:MODE").StartsWith("TOC")
                For i As Integer = 0 To count - 1
                    Dim j As Integer = If(loops, i Mod _arb48.Length, i)
                    If j < _arb48.Length Then g(i) = sc * _arb48(j)
                Next
            Else
                Dim a As Double = GetD("SOUR:VOLT") * Math.Sqrt(2), f As Double = SineFreq()
                For i As Integer = 0 To count - 1
                    g(i) = a * Math.Sin(2 * Math.PI * f * i / 48000.0)
                Next
            End If
            Return g
        End Function

        ' Waveform trace A or B: the input that DISP:WAV:<A|B>:YSO LEV<n> names, 48 samples per ms over
        ' the trace length (SENS7:TRIG:TRCL). A measured input gets the generator signal after the
        ' path delay, with noise 45 dB down.
        Private Function Trace(letter As String) As Double()
            Dim r As Run = CurrentRun("")
            Dim src As String = GetS("DISP:WAV:" & letter & ":YSO")
            Dim n As Integer = If(src.EndsWith("2"), 2, If(src.EndsWith("1"), 1, If(letter = "A", 1, 2)))
            Dim count As Integer = TraceCount()
            Dim g As Double() = GenTrace(count)
            Dim rng As New Random(r.Seed + n)
            Dim y(count - 1) As Double
            If GetS(K("INP#:TYPE", n)).StartsWith("GEN") Then
                For i As Integer = 0 To count - 1
                    y(i) = g(i) + 0.000001 * Gauss(rng)
                Next
            ElseIf GenOn() Then
                Dim kf As Double = PathFactor(n, 1000), d As Integer = CInt(Math.Round(r.DelayMs * 48))
                Dim gr As Double = Math.Sqrt(g.Select(Function(v) v * v).Average())
                Dim nr As Double = kf * gr * Math.Pow(10, -45 / 20) + 0.000001
                For i As Integer = 0 To count - 1
                    y(i) = If(i >= d, kf * g(i - d), 0) + nr * Gauss(rng)
                Next
            Else
                Dim a As Double = MicSens(n) * Math.Sqrt(2)
                For i As Integer = 0 To count - 1
                    y(i) = a * Math.Sin(2 * Math.PI * 1000 * i / 48000.0) + 0.000001 * Gauss(rng)
                Next
            End If
            If GetS("INP:FILT") = "UFIL1" AndAlso GetD("SENS:UFIL:PASS") > 0 Then y = LowPass(y, Math.Min(0.5, GetD("SENS:UFIL:PASS") / 48000.0))
            Return y
        End Function

        ' HCOP:IMM: the trace stored with TRAC:SWE:STOR:AX/AY as a line graph of HCOP:GSIZ size.
        Private Sub HardCopy()
            If Not GetS("HCOP:DEST").StartsWith("CLIP") Then Return
            Dim w As Integer = 320, h As Integer = 240
            ParseSize(GetS("HCOP:GSIZ"), w, h)
            ToClipboard(DrawGraph(_traceX, _traceY, w, h, GetD("DISP:SWE:X:RIGH"), GetD("DISP:SWE:A:TOP"), _profile))
        End Sub

#End Region

    End Class

End Namespace
