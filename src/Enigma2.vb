' Parses Enigma2 receiver settings files into in-memory tables. ReadLameDB turns the transponder
' and service sections of the lamedb file into E2_Trasponder and E2_Service rows in
' tb_E2_Trasponder and tb_E2_service. ReadBouquets walks bouquets.tv and bouquets.radio and passes
' each referenced userbouquet file to ReadBouquet, which adds E2_Preferiti rows to
' tb_E2_preferiti. Rows from different files match on NameSpaces, TID, NID and SID; the hex fields
' are parsed to integers and the namespace is upper-cased and zero-padded to eight characters.
' Favourite and bouquet ids come from module-level counters that keep growing across calls.
Imports System.Globalization
Imports System.IO

Module Enigma2
    ''' <summary>
    ''' Running ids for favourite rows and bouquet files. Only ReadBouquet increments them and
    ''' nothing here resets them, so numbering continues across every bouquet file read.
    ''' </summary>
    Dim idPreferiti As Integer = 0
    Dim idBouquet As Integer = 0

    Public dvbadapterSAT As String = ""
    Public dvbadapterDTT As String = ""

    Public dvbadapterDTTnum As Integer = 0
    Public dvbadapterSATnum As Integer = 0

    Public dvbadapterNum As Integer = 0

    ''' <summary>
    ''' Only "V4" triggers any parsing; any other version returns True with nothing added. False is
    ''' returned only when the transponder section is too short to trim.
    ''' </summary>
    Public Function ReadLameDB(lameDBVersion As String, wpath As String) As Boolean
        If lameDBVersion = "V4" Then

            Dim wData As String = File.ReadAllText(Path.Combine(wpath, "lamedb"), System.Text.Encoding.GetEncoding("utf-8"))
            Dim lamedbFormat As Integer
            Dim serviceNames As New Hashtable
            ' The header decides where optional transponder fields sit. An unrecognised header
            ' gives 0, which is parsed like format 3.
            If wData.StartsWith("eDVB services /4/") Then
                lamedbFormat = 4
            ElseIf wData.StartsWith("eDVB services /3/") Then
                lamedbFormat = 3
            Else
                lamedbFormat = 0
            End If

            '******************** TRANSPONDER ********************
            Dim id As Integer = 0
            Dim wStart As Integer
            Dim [wEnd] As Integer

            wStart = wData.IndexOf("transponders")
            ' The search for "end" starts at the section start, and the +4 keeps "end" plus the
            ' one character after it.
            [wEnd] = wData.IndexOf("end", wStart)
            Dim strTransponders = wData.Substring(wStart, [wEnd] - wStart + 4)

            ' Drops "transponders" and its line break, which are 13 characters.
            strTransponders = strTransponders.Remove(0, 13)
            If (strTransponders.Length - 5 < 0) Then
                Return False
            End If
            ' Trims the closing "end" line and the line break before it. The block's final "/"
            ' stays and later yields an empty chunk, which is skipped.
            strTransponders = strTransponders.Remove(strTransponders.Length - 5, 5)
            ' With tabs gone, the data line starts directly with the delivery letter, which the
            ' first space splits off.
            strTransponders = strTransponders.Replace(New String(vbTab), String.Empty)

            Dim collTranspo = strTransponders.Split("/")
            Dim ts As E2_Trasponder

            ' Each transponder block ends with a "/" line, so each chunk is one transponder.
            ' Distinct drops chunks that are character-for-character identical.
            For Each spt In collTranspo.Distinct
                If spt <> String.Empty Then

                    ' The first line holds namespace:TID:NID and the second the delivery data.
                    ' RemoveEmptyEntries drops the line break left after each "/".
                    Dim info = spt.Split(New String() {vbLf}, System.StringSplitOptions.RemoveEmptyEntries)
                    ts = New E2_Trasponder
                    Dim pName = info(0).Split(":")
                    ' Example: "c00000" becomes "00C00000", matching how services and bouquets
                    ' store namespaces.
                    ts.NameSpaces = pName(0).ToUpper.PadLeft(8, "0")
                    Integer.TryParse(pName(1), Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, ts.TID)

                    Integer.TryParse(pName(2), Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, ts.NID)

                    Dim info1 = info(1).Split(" ")
                    ' For "sss" lines no parameters are read, but the row is still added with only
                    ' its keys.
                    If info1(0) <> "sss" Then
                        ' Field order is frequency, symbol rate, polarization, FEC, satellite
                        ' position (index 4) and inversion (index 5).
                        Dim parm = info1(1).Split(":")
                        ts.frequency = parm(0)
                        ts.SymRate = parm(1)
                        ts.Polarization = parm(2)
                        ts.FEC = parm(3)
                        ts.StandardDVB = info1(0)
                        If info1(0) = "s" Then
                            ts.satPos = parm(4)
                        ElseIf info1(0) = "t" Then
                            ' Terrestrial, cable and DTMB lines get the fixed satPos values 8888,
                            ' 7777 and 6666 in place of index 4. Fix truncates the frequency
                            ' division.
                            Dim Freq_Terrestrial As Integer = 8888
                            ts.frequency = CInt(Fix(ts.frequency / 1000))
                            ts.satPos = Freq_Terrestrial
                        End If
                        If info1(0) = "c" Then
                            Dim Freq_Cable As Integer = 7777
                            ts.satPos = Freq_Cable
                        End If
                        If info1(0) = "d" Then
                            'DTMB
                            Dim Freq_DTMB As Integer = 6666
                            ts.satPos = Freq_DTMB
                        End If

                        ts.Inversion = parm(5)

                        ' Format 4 has an extra flags field at index 6, so the later fields sit
                        ' one place further right than in the other branch. Each field is read
                        ' only if present, and a non-numeric value leaves 0 because TryParse
                        ' writes 0 on failure.
                        If lamedbFormat = 4 Then
                            If parm.Length > 6 Then
                                Integer.TryParse(parm(6), ts.TrasponderFlag)
                            End If

                            If parm.Length > 7 Then
                                Integer.TryParse(parm(7), ts.StandardTrasm)
                            End If

                            If parm.Length > 8 Then
                                Integer.TryParse(parm(8), ts.Modulation)
                            End If

                            If parm.Length > 9 Then
                                Integer.TryParse(parm(9), ts.RollOff)
                            End If

                            If parm.Length > 10 Then
                                Integer.TryParse(parm(10), ts.pilot)
                            End If

                            If parm.Length > 11 Then
                                Integer.TryParse(parm(11), ts.input_stream_id)
                            End If

                            If parm.Length > 12 Then
                                Integer.TryParse(parm(12), ts.pls_code)
                            End If

                            If parm.Length > 13 Then
                                Integer.TryParse(parm(13), ts.pls_mode)
                            End If
                        Else
                            If parm.Length > 6 Then
                                Integer.TryParse(parm(6), ts.StandardTrasm)
                            End If
                            If parm.Length > 7 Then
                                Integer.TryParse(parm(7), ts.Modulation)
                            End If

                            If parm.Length > 8 Then
                                Integer.TryParse(parm(8), ts.RollOff)
                            End If

                            If parm.Length > 9 Then
                                Integer.TryParse(parm(9), ts.pilot)
                            End If

                            If parm.Length > 11 Then
                                Integer.TryParse(parm(11), ts.input_stream_id)
                            End If

                            If parm.Length > 12 Then
                                Integer.TryParse(parm(12), ts.pls_code)
                            End If

                            If parm.Length > 13 Then
                                Integer.TryParse(parm(13), ts.pls_mode)
                            End If
                        End If

                    End If

                    ' Terrestrial fields are re-read from the raw text, so the final frequency is
                    ' the raw value divided by 1000, for example "474000000" giving 474000.
                    If info1(0) = "t" Then
                        Dim parm = info1(1).Split(":")
                        ts.frequency = CInt(Fix(CInt(parm(0)) / 1000))

                        ts.SymRate = parm(1)
                        ts.Polarization = parm(2)
                        ts.FEC = parm(3)
                        ts.Inversion = parm(5)
                    End If

                    ' The id advances only after a successful Add. A row whose Add throws is
                    ' silently dropped and uses no id.
                    Try
                        ts.id = id
                        tb_E2_Trasponder.Add(ts)
                        id += 1
                    Catch
                    End Try

                End If
            Next


            '******************** CANALI ********************
            Dim ser As E2_Service

            serviceNames = New Hashtable

            ' Service ids start at 1, while transponder ids start at 0.
            id = 1
            ' Starting at index 12 skips the word "services" in the "eDVB services" header at the
            ' top of the file.
            wStart = wData.IndexOf("services", 12)
            ' The section ends at the line break before "end", so the substring excludes the
            ' closing line.
            [wEnd] = wData.IndexOf(vbLf & "end", wStart)

            Dim strServices As String = wData.Substring(wStart, [wEnd] - wStart)
            ' Removes "services" and its line break, which are 9 characters.
            strServices = strServices.Remove(0, 9)

            Dim collSer() As String = strServices.Split(vbLf)

            ' Each service takes three lines: keys, name and parameters. Stopping at Length - 3
            ' keeps indice + 2 in range and ignores an incomplete trailing group.
            For indice As Integer = 0 To collSer.Length - 3 Step 3
                ' Field order is SID:namespace:TID:NID in hex, then service type and number in
                ' decimal.
                Dim servizio() As String = collSer(indice).Split(":")
                Dim SID As Integer
                Integer.TryParse(servizio(0), Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, SID)
                Dim namespaces = servizio(1).ToUpper.PadLeft(8, "0")

                Dim tid As Integer
                Integer.TryParse(servizio(2), Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, tid)
                Dim netId As Integer
                Integer.TryParse(servizio(3), Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, netId)

                ser = New E2_Service
                ser.NameSpaces = namespaces
                ser.SID = SID
                ser.NID = netId
                ser.TID = tid

                Integer.TryParse(servizio(4), ser.Servicetype)
                Integer.TryParse(servizio(5), ser.ServiceNumber)

                ' Duplicate names get dots appended until unique: the third "News" becomes
                ' "News..". serviceNames is recreated for each call, so names are unique only
                ' within one call.
                Dim namSer As String = collSer(indice + 1)
                While True
                    If Not serviceNames.ContainsKey(namSer) Then
                        serviceNames.Add(namSer, id)
                        Exit While
                    End If
                    namSer = namSer & "."
                End While
                ser.NomeCanale = namSer
                ' The third line holds comma-separated key:value entries, and empty entries are
                ' dropped.
                Dim regola() As String = collSer(indice + 2).Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)

                For Each param As String In regola
                    ' DoEvents lets the window handle messages during a long parse.
                    System.Windows.Forms.Application.DoEvents()

                    If param.StartsWith("p:") Then
                        ser.Provider = param.Remove(0, 2)
                    End If
                    If param.StartsWith("c:") Then
                        ' A "c:" value must be exactly six characters: a two-digit kind code and a
                        ' four-digit hex value. Example: "c:011234" sets AudioPID to 4660. Kinds
                        ' outside 00–09 are ignored.
                        Dim cpid = param.Remove(0, 2)
                        If cpid.Length <> 6 Then
                            Continue For
                        End If
                        Dim ca = cpid.Substring(0, 2)
                        Dim strcpid = cpid.Substring(2, 4)
                        Dim pid As Integer = 0
                        Integer.TryParse(strcpid, Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, pid)
                        If ca = "00" Then
                            ser.VideoPID = pid
                        End If
                        If ca = "01" Then
                            ser.AudioPID = pid
                        End If
                        If ca = "02" Then
                            ser.TeletextPID = pid
                        End If
                        If ca = "03" Then
                            ser.PCRPID = pid
                        End If
                        If ca = "04" Then
                            ser.AC3PID = pid
                        End If
                        If ca = "05" Then
                            ser.VideoType = pid
                        End If
                        If ca = "06" Then
                            ser.AudioChannel = pid
                        End If
                        If ca = "07" Then
                            ser.AC3Delay = pid
                        End If
                        If ca = "08" Then
                            ser.PCMDelay = pid
                        End If
                        If ca = "09" Then
                            ser.SubtitlePID = pid
                        End If
                    End If
                    If param.StartsWith("f:") Then
                        Dim cFlag = param.Remove(0, 2)
                        Dim Flag As Integer = 0
                        ' "f:" is a hex bitmask; each tested bit sets a boolean, and the whole
                        ' value is kept in Flags. Example: "f:42" is 66 = 64 + 2, which sets bskip
                        ' and bNew.
                        Integer.TryParse(cFlag, Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, Flag)
                        If (Flag And 1) = 1 Then
                            ser.bNoSDT = True
                        End If
                        If (Flag And 2) = 2 Then
                            ser.bskip = True
                        End If
                        If (Flag And 4) = 4 Then
                            ser.bNoPMT = True
                        End If
                        If (Flag And 8) = 8 Then
                            ser.blocked = True
                        End If
                        If (Flag And 64) = 64 Then
                            ser.bNew = True
                        End If
                        ser.Flags = Flag
                    End If
                Next
                ' Same pattern as for transponders: a failed Add drops the service and keeps the
                ' id.
                Try
                    ser.id = id
                    tb_E2_service.Add(ser)
                    id += 1

                Catch
                End Try

                ser = Nothing
            Next
        End If
        ' Reached for every lameDBVersion, so callers cannot use True to tell whether anything was
        ' parsed.
        Return True
    End Function

    Public Function ReadBouquets(strFolder As String) As Boolean
        Try
            If File.Exists(Path.Combine(strFolder, "bouquets.tv")) Then
                Dim strBouquets As String() = File.ReadAllLines(Path.Combine(strFolder, "bouquets.tv"), System.Text.Encoding.GetEncoding("utf-8"))

                For Each bou As String In strBouquets
                    If bou.StartsWith("#SERVICE") Then
                        ' The file name runs from "userbouquet" through the last ".tv". For
                        ' example, a line containing "userbouquet.fav.tv" (quoted) yields
                        ' userbouquet.fav.tv. Lines lacking either part are skipped.
                        Dim wStart As Integer = bou.IndexOf("userbouquet")
                        Dim [wEnd] = bou.LastIndexOf(".tv")
                        If ([wEnd] <> -1) And (wStart <> -1) Then
                            Dim wfile As String = bou.Substring(wStart, [wEnd] - wStart + 3)
                            ReadBouquet(Path.Combine(strFolder, wfile))
                        End If
                    End If
                Next
            End If

            If File.Exists(Path.Combine(strFolder, "bouquets.radio")) Then
                Dim strBouquets As String() = File.ReadAllLines(Path.Combine(strFolder, "bouquets.radio"), System.Text.Encoding.GetEncoding("utf-8"))

                For Each bou As String In strBouquets
                    If bou.StartsWith("#SERVICE") Then
                        Dim wStart As Integer = bou.IndexOf("userbouquet")
                        Dim [wEnd] = bou.LastIndexOf(".radio")
                        If ([wEnd] <> -1) And (wStart <> -1) Then
                            ' Same extraction as above; 6 is the length of ".radio".
                            Dim wfile As String = bou.Substring(wStart, [wEnd] - wStart + 6)
                            ReadBouquet(Path.Combine(strFolder, wfile))
                        End If
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            MsgBox("Tipo file non compatibile", MsgBoxStyle.Critical, "Errore")
            Return False
        End Try

    End Function

    Public Sub ReadBouquet(strBouquetPath As String)
        Dim TypeBouquet As Integer = 0
        ' Per-file counter giving stream entries the SIDs 1, 2, 3 in order.
        Dim SIDSTREAM = 0
        If File.Exists(strBouquetPath) Then
            Dim strBouquet As String() = File.ReadAllLines(strBouquetPath, System.Text.Encoding.GetEncoding("utf-8"))
            Dim preferito As E2_Preferiti

            '******************** BOUQUETS ********************
            TypeBouquet = IIf(Path.GetExtension(strBouquetPath) = ".tv", 0, 1)

            '******************** PREFERITI ********************
            Dim FavoriteType = 0
            Dim favID = 0
            Dim StrNameBouquet As String = String.Empty
            ' A new row is built for every line, while StrNameBouquet and favID carry over from
            ' earlier lines.
            For Each Linea As String In strBouquet

                preferito = New E2_Preferiti
                If Linea.StartsWith("#NAME") Then
                    ' Strips "#NAME " (6 characters) and names every later row from this file.
                    StrNameBouquet = Linea.Remove(0, 6)
                End If

                If Linea.StartsWith("#SERVICE") Then


                    ' Strips "#SERVICE " (9 characters) and splits the reference on colons.
                    Dim strbou = Linea.Remove(0, 9).Split(":")
                    Integer.TryParse(strbou(0), FavoriteType)
                    preferito.FavoriteType = FavoriteType

                    ' A nonzero second field skips the line, but favID keeps that value, so a
                    ' marker with 64 lets the next #DESCRIPTION line through.
                    Integer.TryParse(strbou(1), favID)
                    If favID <> 0 Then
                        Continue For

                    End If
                    ' favID is always 0 here, since nonzero values were skipped above.
                    preferito.IdentService = favID

                    Integer.TryParse(strbou(2), Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, preferito.ServiceType)

                    Integer.TryParse(strbou(3), Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, preferito.SID)

                    Integer.TryParse(strbou(4), Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, preferito.TID)

                    Integer.TryParse(strbou(5), Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, preferito.NID)

                    preferito.NameSpaces = strbou(6).ToUpper.PadLeft(8, "0")

                    preferito.BouquetName = StrNameBouquet


                    ' Type 4097 with exactly 12 fields is treated as a stream. The URL in field 10
                    ' has "%3a" turned back into ":", so "a%3ab" becomes "a:b", and field 11 gives
                    ' the description. TID and NID become -1 and SID becomes the per-file counter,
                    ' replacing the hex keys.
                    If FavoriteType = 4097 And strbou.Length = 12 Then
                        SIDSTREAM += 1
                        preferito.url = Replace(strbou(10), "%3a", ":")
                        preferito.Description = strbou(11)
                        preferito.NID = -1
                        preferito.SID = SIDSTREAM
                        preferito.TID = -1
                    End If

                ElseIf Linea.StartsWith("#DESCRIPTION") Then
                    ' A description is kept only right after a #SERVICE line whose second field
                    ' was 64; other descriptions are skipped.
                    If favID <> 64 Then
                        Continue For
                    End If
                    preferito.Description = Linea.Remove(0, 13)
                    preferito.TypeBouquet = TypeBouquet
                    preferito.BouquetName = StrNameBouquet
                End If

                preferito.BouquetName = StrNameBouquet
                preferito.TypeBouquet = TypeBouquet
                preferito.IDBouquet = idBouquet
                preferito.IDPreferiti = idPreferiti
                ' Type-1 rows with NID below 1 are dropped. Lines that matched neither prefix also
                ' reach this check and keep their default fields.
                If preferito.FavoriteType = 1 And preferito.NID < 1 Then
                    Continue For
                End If
                tb_E2_preferiti.Add(preferito)
                ' Only stored rows consume a favourite id.
                idPreferiti = idPreferiti + 1
            Next
            ' The bouquet id advances once per existing file after all its lines, so every row
            ' from one file shares the same IDBouquet.
            idBouquet = idBouquet + 1
        End If
    End Sub

End Module
