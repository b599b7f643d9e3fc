''' <summary>
''' Rolls a random pro wrestler each time Button1 is clicked and, if Dialog1 then closes with OK,
''' writes that wrestler as a one-wrestler export file under ..\EXPORTS. The click handler runs the
''' set routines in a fixed order: stats and body, the flag words, moves and styles, dives, the name
''' and, unless CheckBox4 is checked, the finisher, combo, corner move, crowd line and nickname.
''' Those routines pass data only through the form's fields, and later ones read what earlier ones
''' wrote. Many 0/1 fields are packed into flag1, flag2 and wrestlerstyles, and these words are
''' packed again after any routine changes one of their bits. Names, moves, finishers and templates
''' come from text files that mostly begin with a count line, and PickOne and Rnd drive nearly every
''' choice.
''' </summary>
Public Class Form1

    'Random Pro Wrestler Generator

    Dim m(0 To 49) As Integer
    ''' <summary>
    ''' Full name, made of the first name, a space and the last name; it is also the export file's
    ''' name and the wrestler's name line in that file.
    ''' </summary>
    Public wname As String = ""
    Public nickname As String = ""
    Public hometown As String = ""
    ''' <summary>
    ''' Height parts as text: feet holds a value such as 6' and inches a value such as 3", and the
    ''' export writes them together as 6'3".
    ''' </summary>
    Public feet As String = ""
    Public inches As String = ""
    ''' <summary>
    ''' Stored as text; setstats assigns an Integer from Random.Next, which becomes its digits
    ''' through implicit conversion.
    ''' </summary>
    Public weight As String = ""
    ''' <summary>
    ''' First letter of the first name, a period and a space, then the last name; the name routines
    ''' build it together with wname.
    ''' </summary>
    Dim abbreviation As String = ""
    ''' <summary>
    ''' Name line of the chosen Finishers.dat record; setcrowdstring and the nickname routines also
    ''' substitute it for %f.
    ''' </summary>
    Dim Finisher As String = ""

    ''' <summary>
    ''' setstats sets each of these four to a tens value plus an offset from 0 to 8, e.g. 70 + 5 =
    ''' 75; the export writes them without the leading space that the packed numbers get.
    ''' </summary>
    Public workrate As Integer = 0
    Public charisma As Integer = 0
    Public push As Integer = 0
    Public stamina As Integer = 0

    Dim fo As String = ""
    Dim mng1 As Integer = 0
    Dim mng2 As Integer = 0
    Dim mng3 As Integer = 0
    Dim mng4 As Integer = 0
    Dim f1 As Integer = 0
    Dim f2 As Integer = 0
    Dim f3 As Integer = 0
    Dim smove As Integer = 0

    ''' <summary>
    ''' Packed word that setflag1 rebuilds from ht, tot, uc, oor, bwr, maxw, oom, oot and mask.
    ''' </summary>
    Dim flag1 As Integer = 0
    ''' <summary>
    ''' Packed word that setflag2 rebuilds, with each 0/1 field on its own power of two.
    ''' </summary>
    Dim flag2 As Integer = 0
    Dim flm As Integer = 0
    ''' <summary>
    ''' Packed combo value from setcombos; the first value of the chosen record is the high half and
    ''' the second value is the low half.
    ''' </summary>
    Dim sufu As Integer = 0
    Dim ccm As Integer = 0
    ''' <summary>
    ''' Crowd taunt sentence built by setcrowdstring; wc marks it in flag2.
    ''' </summary>
    Dim wcs As String = ""
    Dim sm As String = ""
    ''' <summary>
    ''' The three values of the chosen Corner.dat record, exported as they were read.
    ''' </summary>
    Dim cm1 As Integer = 0
    Dim cm2 As Integer = 0
    Dim cm3 As Integer = 0
    ''' <summary>
    ''' 1 while CheckBox2 is checked and 0 otherwise; setcrowdstring reads it to choose between her
    ''' and his.
    ''' </summary>
    Dim mf As Integer
    ''' <summary>
    ''' Body type word from setstats; it selects the weight range and is exported as text.
    ''' </summary>
    Public build As String
    Dim theme As String = ""

    ''' <summary>
    ''' Five dive values from setdives, each 0 or a number from 0 to 75.
    ''' </summary>
    Dim dive1 As Integer
    Dim dive2 As Integer
    Dim dive3 As Integer
    Dim dive4 As Integer
    Dim dive5 As Integer

    ''' <summary>
    ''' The nine style bits as setstyles packs them, brawler in bit 0 up to shoot in bit 8, so the
    ''' value runs from 0 to 511.
    ''' </summary>
    Dim wrestlerstyles As Integer = 0
    ''' <summary>
    ''' Each style field is 0 or 1; every branch of setmoves sets them for its wrestler type,
    ''' forcing some bits and rolling the others with PickOne.
    ''' </summary>
    Dim tech As Integer
    Dim brawler As Integer
    Dim hifly As Integer
    Dim power As Integer
    Dim wrest As Integer
    Dim heel As Integer
    Dim old As Integer
    Dim ma As Integer
    Dim shoot As Integer

    ''' <summary>
    ''' These PickOne initializers run when the form is created, before Form1_Load calls Randomize;
    ''' setstats rolls the same fifteen fields again at the start of every click, so only its values
    ''' reach setflag1, setflag2 and the file.
    ''' </summary>
    Dim ht As Integer = PickOne(0, 1)
    ''' <summary>
    ''' tot, oor, bwr, maxw, oom and oot come from the chosen Finishers.dat record; each click sets
    ''' them back to 0 before that record is read.
    ''' </summary>
    Dim tot As Integer
    Dim uc As Integer = PickOne(0, 1)
    Dim oor As Integer
    Dim bwr As Integer
    Dim maxw As Integer
    Dim oom As Integer
    Dim oot As Integer
    ''' <summary>
    ''' Set by setflag1: 1 while CheckBox1 is checked, otherwise rolled again every time setflag1
    ''' runs.
    ''' </summary>
    Dim mask As Integer
    Dim hu As Integer = PickOne(0, 1)
    Dim htp As Integer = PickOne(0, 1)
    ''' <summary>
    ''' Set to 1 by setcombos when it adds a combo; it is the 4 term of flag2.
    ''' </summary>
    Dim cme As Integer
    Dim fi As Integer
    Dim il As Integer
    Dim suf As Integer
    Dim dns As Integer = PickOne(0, 1)
    ''' <summary>
    ''' Set to 1 by setcrowdstring; it is the 256 term of flag2.
    ''' </summary>
    Dim wc As Integer
    Dim ju As Integer = PickOne(0, 1)
    ''' <summary>
    ''' Rolled by Setfinisher; it is the 1024 term of flag2.
    ''' </summary>
    Dim sig As Integer
    Dim coc As Integer = PickOne(0, 1)
    Dim su As Integer = PickOne(0, 1)
    Dim moc As Integer
    Dim cmc As Integer
    Dim omw As Integer
    ''' <summary>
    ''' Set to 1 by setcornermoves; it is the 65536 term of flag2.
    ''' </summary>
    Dim crme As Integer
    ''' <summary>
    ''' fr and ftt are rolled in Setfinisher only when the chosen record's second value is not 1.
    ''' </summary>
    Dim fr As Integer
    Dim hcw As Integer = PickOne(0, 1)
    Dim mtt As Integer = PickOne(0, 1)
    Dim ftt As Integer
    Dim boff As Integer = PickOne(0, 1)
    Dim wout As Integer = PickOne(0, 1)
    Dim rsub As Integer = PickOne(0, 1)
    Dim nos As Integer = PickOne(0, 1)
    Dim soc As Integer = PickOne(0, 1)
    Dim fc1 As Integer = 0
    Dim fissub As Integer = 0
    Dim fc2 As Integer = 0
    Dim fc3 As Integer = 0
    Dim finsim As Integer = 0
    ''' <summary>
    ''' Name parts kept after the name routines so the nickname routines can substitute them for
    ''' %fn, %ln and %n.
    ''' </summary>
    Dim firstname As String
    Dim lastname As String
    Dim nationality As String


    ''' <summary>
    ''' Builds one wrestler and exports it. Each step reads fields that earlier steps wrote, so the
    ''' call order below is part of how the handler works.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The finisher, taunt, combo and corner moves are cleared first, so a wrestler that rolls
        ' none of them, a Jobber or a no to the combo or corner roll, exports none of the last
        ' wrestler's; the setflag calls below and in the subs rebuild the flag words from them.
        Finisher = ""
        f1 = 0
        f2 = 0
        f3 = 0
        smove = 0
        tot = 0
        oor = 0
        bwr = 0
        maxw = 0
        oom = 0
        oot = 0
        wcs = ""
        wc = 0
        sufu = 0
        cme = 0
        cm1 = 0
        cm2 = 0
        cm3 = 0
        crme = 0
        ' setstats must come first, because setflag1 and setflag2 on the next lines pack the bits
        ' it has just rolled.
        setstats()
        setflag1()
        setflag2()
        ' This packs whatever style bits are currently in the fields; each named branch of
        ' setmoves, random included, calls setstyles again after it sets new style bits.
        setstyles()
        setmoves()
        ' setdives only draws numbers and reads no other field, so its position in this sequence
        ' does not matter.
        setdives()
        ' CheckBox2 selects the female first-name list; either routine switches to the gimmick
        ' lists when CheckBox3 is checked.
        If CheckBox2.Checked = True Then
            setfemname()

        Else
            setname()
        End If

        ' Setfinisher runs before setcrowdstring and the nickname routines because both substitute
        ' Finisher for %f; the name step above must already have run because they also substitute
        ' the name fields and hometown.
        If CheckBox4.Checked = True Then
        Else
            Setfinisher()
            setcombos()
            setcornermoves()
            setcrowdstring()
            ' A nickname is rolled only while CheckBox3 is unchecked. The CheckBox3 and CheckBox4
            ' handlers clear nickname whenever those boxes change, so an earlier nickname does not
            ' carry into a run that skips this roll.
            If CheckBox2.Checked = True Then
                If CheckBox3.Checked = True Then
                Else
                    setnicknamefem()
                End If
            Else
                If CheckBox3.Checked = True Then
                Else
                    setnickname()
                End If
            End If
        End If

        ' Dialog1 is shown modally, and the file is written only when it closes with OK.
        Dialog1.ShowDialog()

        If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then

            ' The path is relative to the current directory, and FileMode.Create replaces any
            ' earlier export that has the same wrestler name.
            Dim fs As New System.IO.FileStream("..\EXPORTS\" & wname & ".TNM", IO.FileMode.Create, IO.FileAccess.Write)
            Dim wr As New System.IO.StreamWriter(fs)

            ' The reader matches fields by position, so the order of these WriteLine calls is the
            ' file format itself; adding or moving a line shifts every field after it.
            wr.WriteLine("[Version]")
            wr.WriteLine("ExportFileVersion=7")
            wr.WriteLine()
            wr.WriteLine("[Exported Wrestlers]")
            ' Record count: one wrestler follows, while the empty sections below carry 0 in the
            ' same place.
            wr.WriteLine(" 1")
            wr.WriteLine(wname)
            wr.WriteLine(abbreviation)
            ' Exactly 50 move lines, one for each slot from 0 to 49, each with a leading space;
            ' slots that setmoves left unfilled go out as 0.
            For x As Integer = 0 To 49
                wr.WriteLine(" " & m(x).ToString)
            Next x
            wr.WriteLine(Finisher)
            ' f1, f2 and f3 are the packed finisher values from Setfinisher, with the high half
            ' multiplied by 65536.
            wr.WriteLine(" " & f1.ToString)
            wr.WriteLine(" " & f2.ToString)
            wr.WriteLine(" " & f3.ToString)
            wr.WriteLine(workrate.ToString)
            wr.WriteLine(push.ToString)
            wr.WriteLine(charisma.ToString)
            wr.WriteLine(fo)
            wr.WriteLine(" " & mng1.ToString)
            wr.WriteLine(" " & mng2.ToString)
            wr.WriteLine(" " & mng3.ToString)
            wr.WriteLine(" " & mng4.ToString)
            wr.WriteLine(stamina.ToString)
            wr.WriteLine(" " & smove.ToString)
            wr.WriteLine(weight)
            ' The packed words go out as plain decimal integers, so the reader sees the same bits
            ' that setflag1, setflag2 and setstyles built.
            wr.WriteLine(" " & flag1.ToString)
            wr.WriteLine(" " & flm.ToString)
            wr.WriteLine(" " & flag2.ToString)
            wr.WriteLine(" " & sufu.ToString)
            wr.WriteLine(" " & ccm.ToString)
            wr.WriteLine(wcs)
            wr.WriteLine(sm)
            wr.WriteLine(" " & cm1.ToString)
            wr.WriteLine(" " & cm2.ToString)
            wr.WriteLine(" " & cm3.ToString)
            wr.WriteLine(nickname)
            ' The gender line is 1 for a female wrestler and blank otherwise.
            If CheckBox2.Checked = True Then
                wr.WriteLine("1")
            Else
                wr.WriteLine()
            End If
            wr.WriteLine(hometown)
            ' Feet and inches text are joined with nothing between them, so 6' and 3" give 6'3".
            wr.WriteLine(feet & inches)
            wr.WriteLine(build)
            wr.WriteLine(theme)
            wr.WriteLine(" " & dive1.ToString)
            wr.WriteLine(" " & dive2.ToString)
            wr.WriteLine(" " & dive3.ToString)
            wr.WriteLine(" " & dive4.ToString)
            wr.WriteLine(" " & dive5.ToString)
            wr.WriteLine()
            wr.WriteLine(" " & wrestlerstyles.ToString)
            ' Thirty blank lines, for x from 91 to 120, pad the record after the styles line.
            For x As Integer = 91 To 120
                wr.WriteLine()
            Next x
            ' The remaining sections are empty: one blank line for teams, and a count of 0 each
            ' for moves, managers, dives and the footer.
            wr.WriteLine("[Exported Teams]")
            wr.WriteLine()
            wr.WriteLine("[Exported Moves]")
            wr.WriteLine("0")
            wr.WriteLine()
            wr.WriteLine("[Exported Managers]")
            wr.WriteLine("0")
            wr.WriteLine()
            wr.WriteLine("[Exported Dives]")
            wr.WriteLine("0")
            wr.WriteLine()
            wr.WriteLine("[Export File Footer]")
            wr.WriteLine("0")
            wr.WriteLine()
            ' Closing the writer flushes its buffered lines into the file.
            wr.Close()
            fs.Close()


        End If


    End Sub

    ''' <summary>
    ''' Rebuilds flag2 from its 0/1 fields. Button1_Click calls it, and so does every routine that
    ''' changes one of its bits, so the exported word matches the latest values.
    ''' </summary>
    Sub setflag2()

        ' Each term places one field on its own bit; nothing is multiplied by 64, so bit 6 stays
        ' clear. With hu = 1, cme = 1 and wc = 1 and every other field 0, the word is 1 + 4 + 256
        ' = 261. A field holding more than 1 would carry into the next bit.
        flag2 = hu + (2 * htp) + (4 * cme) + (8 * fi) + (16 * il) + (32 * suf) + (128 * dns) + (256 * wc) + (512 * ju) + (1024 * sig) + (2048 * coc) + (4096 * su) + (8192 * moc) + (16384 * cmc) + (32768 * omw) + (65536 * crme) + (131072 * fr) + (262144 * hcw) + (524288 * mtt) + (1048576 * ftt) + (2097152 * boff) + (4194304 * wout) + (8388608 * rsub) + (16777216 * nos) + (33554432 * soc)


    End Sub


    ''' <summary>
    ''' Called by Button1_Click and again by Setfinisher after the finisher fields change; when
    ''' CheckBox1 is unchecked, mask is rolled again on every call, so the last call decides it.
    ''' </summary>
    Sub setflag1()
        If CheckBox1.Checked = True Then
            mask = 1
        Else
            mask = PickOne(0, 1)
        End If

        ' ht, tot, uc, oor and bwr take bits 0 to 4. maxw is multiplied by 32 and has bits 5 to 8
        ' to itself, so values 0 to 15 fit below oom's 512, and mask is bit 11. For example, ht =
        ' 1, maxw = 2 and mask = 1 give 1 + 64 + 2048 = 2113.
        flag1 = ht + (2 * tot) + (4 * uc) + (8 * oor) + (16 * bwr) + (32 * maxw) + (512 * oom) + (1024 * oot) + (2048 * mask)

    End Sub

    Sub setstyles()

        ' Packs the nine style bits; a Powerhouse whose brawler roll is 1 gives 1 + 8 = 9.
        wrestlerstyles = brawler + (2 * tech) + (4 * hifly) + (8 * power) + (16 * wrest) + (32 * heel) + (64 * old) + (128 * ma) + (256 * shoot)

    End Sub

    ''' <summary>
    ''' Fills the 50 move slots and sets the style bits for the wrestler type chosen in ComboBox2.
    ''' With CheckBox6 checked, it then overwrites a short run of slots with random ids.
    ''' </summary>
    Sub setmoves()

        ' Every slot is zeroed first, so slots that the random draws do not reach are exported as
        ' 0.
        For z = 0 To 49
            m.SetValue(0, z)
        Next z

        ' The selected text is compared in lower case. ComboBox2 must have an item selected, which
        ' Form1_Load sets up.
        Select Case ComboBox2.SelectedItem.ToString.ToLower
            Case "random"
                Dim unum As Integer
                ' The TNM.INF move count is read only here, so CheckBox5 affects only the random
                ' type; its handler forces that type.
                If CheckBox5.Checked = True Then
                    Dim ufs As New System.IO.FileStream("..\DATA\TNM.INF", IO.FileMode.Open, IO.FileAccess.Read)
                    Dim urd As New System.IO.StreamReader(ufs)
                    Dim header As String
                    header = urd.ReadLine
                    ' The second line of TNM.INF becomes the upper bound for the draws below, so
                    ' the ids run from 0 to unum - 1; the first and third lines are read and
                    ' ignored.
                    unum = urd.ReadLine
                    header = urd.ReadLine
                    urd.Close()
                    ufs.Close()
                End If

                ' Int(Rnd() * 49) + 1 gives 1 to 49. The clamps raise 1 through 29 to 30, so num
                ' is 30 in about 30 of 49 draws. The loop fills slots 0 through num, which is 31
                ' to 50 slots; for num = 35, slots 0 to 35 get moves and 36 to 49 stay 0.
                Dim num As Integer = Int(Rnd() * 49) + 1

                If num > 49 Then
                    num = 49
                End If

                If num < 30 Then
                    num = 30
                End If

                For y = 0 To num
z0:
                    ' A drawn id that appears in the Case list is thrown away, and GoTo z0 draws
                    ' again for the same slot y, so none of those ids is ever stored.
                    If CheckBox5.Checked = True Then
                        Dim mval As Integer = Int(Rnd(1) * unum)
                        Select Case mval
                            Case 47, 279, 278, 307, 86, 45, 48, 22, 51, 280, 52
                                GoTo z0
                            Case Else
                                m.SetValue(mval, y)
                        End Select
                    Else
                        ' Without CheckBox5 the ids run from 0 to 371.
                        Dim mval As Integer = Int(Rnd(1) * 372)
                        Select Case mval
                            Case 47, 279, 278, 307, 86, 45, 48, 22, 51, 280, 52
                                GoTo z0
                            Case Else
                                m.SetValue(mval, y)
                        End Select
                    End If
                Next y

                ' Every style bit is rolled, so wrestlerstyles can be anything from 0 to 511.
                tech = PickOne(0, 1)
                brawler = PickOne(0, 1)
                hifly = PickOne(0, 1)
                power = PickOne(0, 1)
                wrest = PickOne(0, 1)
                heel = PickOne(0, 1)
                old = PickOne(0, 1)
                ma = PickOne(0, 1)
                shoot = PickOne(0, 1)

                setstyles()
            Case "brawler"

                ' Each template file under Templates must hold at least 50 lines, each converted
                ' to an Integer move id for slot i; a blank or non-numeric line makes that
                ' conversion throw.
                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Brawler.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' brawler is forced on, tech, hifly, wrest and old are forced off, and the rest
                ' are rolled, so setstyles packs a value from 1 up to 1 + 8 + 32 + 128 + 256 =
                ' 425.
                tech = 0
                brawler = 1
                hifly = 0
                power = PickOne(0, 1)
                wrest = 0
                heel = PickOne(0, 1)
                old = 0
                ma = PickOne(0, 1)
                shoot = PickOne(0, 1)

                setstyles()
                rd.Close()
                fs.Close()
            Case "diva"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Diva.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' Every style bit is 0, so wrestlerstyles becomes 0.
                tech = 0
                brawler = 0
                hifly = 0
                power = 0
                wrest = 0
                heel = 0
                old = 0
                ma = 0
                shoot = 0

                setstyles()
                rd.Close()
                fs.Close()

            Case "jobber"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Jobber.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' Only brawler (1), wrest (16) and old (64) can be set, so wrestlerstyles runs
                ' from 0 to 81.
                tech = 0
                brawler = PickOne(0, 1)
                hifly = 0
                power = 0
                wrest = PickOne(0, 1)
                heel = 0
                old = PickOne(0, 1)
                ma = 0
                shoot = 0

                setstyles()
                rd.Close()
                fs.Close()

            Case "joshi"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Joshi.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' tech (2), brawler (1), hifly (4), wrest (16) and shoot (256) are rolled, so
                ' wrestlerstyles runs from 0 to 279.
                tech = PickOne(0, 1)
                brawler = PickOne(0, 1)
                hifly = PickOne(0, 1)
                power = 0
                wrest = PickOne(0, 1)
                heel = 0
                old = 0
                ma = 0
                shoot = PickOne(0, 1)


                setstyles()
                rd.Close()
                fs.Close()

            Case "lightweight"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Lightweight.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' Only tech (2), hifly (4) and wrest (16) can be set, giving 0 to 22.
                tech = PickOne(0, 1)
                brawler = 0
                hifly = PickOne(0, 1)
                power = 0
                wrest = PickOne(0, 1)
                heel = 0
                old = 0
                ma = 0
                shoot = 0

                setstyles()
                rd.Close()
                fs.Close()
            Case "luchador"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Luchador.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' hifly is forced on (4), and tech, wrest and heel are rolled, giving 4 to 54.
                tech = PickOne(0, 1)
                brawler = 0
                hifly = 1
                power = 0
                wrest = PickOne(0, 1)
                heel = PickOne(0, 1)
                old = 0
                ma = 0
                shoot = 0

                setstyles()
                rd.Close()
                fs.Close()
            Case "powerhouse"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Powerhouse.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' power is forced on (8) and only brawler is rolled, so the value is 8 or 9.
                tech = 0
                brawler = PickOne(0, 1)
                hifly = 0
                power = 1
                wrest = 0
                heel = 0
                old = 0
                ma = 0
                shoot = 0

                setstyles()
                rd.Close()
                fs.Close()
            Case "puroresu"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Puroresu.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' tech and brawler are forced on (3), and wrest, old, ma and shoot are rolled,
                ' giving 3 to 467.
                tech = 1
                brawler = 1
                hifly = 0
                power = 0
                wrest = PickOne(0, 1)
                heel = 0
                old = PickOne(0, 1)
                ma = PickOne(0, 1)
                shoot = PickOne(0, 1)

                setstyles()
                rd.Close()
                fs.Close()
            Case "standard"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Standard.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' Six bits are rolled (brawler, tech, wrest, heel, old, ma), giving 0 to 243.
                tech = PickOne(0, 1)
                brawler = PickOne(0, 1)
                hifly = 0
                power = 0
                wrest = PickOne(0, 1)
                heel = PickOne(0, 1)
                old = PickOne(0, 1)
                ma = PickOne(0, 1)
                shoot = 0

                setstyles()
                rd.Close()
                fs.Close()
            Case "super junior"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Super Junior.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' tech, hifly, wrest, heel, ma and shoot are rolled, giving 0 to 438.
                tech = PickOne(0, 1)
                brawler = 0
                hifly = PickOne(0, 1)
                power = 0
                wrest = PickOne(0, 1)
                heel = PickOne(0, 1)
                old = 0
                ma = PickOne(0, 1)
                shoot = PickOne(0, 1)

                setstyles()
                rd.Close()
                fs.Close()
            Case "technician"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Technician.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' tech is forced on (2), and hifly, wrest and heel are rolled, giving 2 to 54.
                tech = 1
                brawler = 0
                hifly = PickOne(0, 1)
                power = 0
                wrest = PickOne(0, 1)
                heel = PickOne(0, 1)
                old = 0
                ma = 0
                shoot = 0

                setstyles()
                rd.Close()
                fs.Close()

            Case "hardcore"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Hardcore.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' brawler is forced on and only heel is rolled, so the value is 1 or 33.
                tech = 0
                brawler = 1
                hifly = 0
                power = 0
                wrest = 0
                heel = PickOne(0, 1)
                old = 0
                ma = 0
                shoot = 0

                setstyles()
                rd.Close()
                fs.Close()

            Case "shooter"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Shooter.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' shoot is forced on (256), and wrest and ma are rolled, giving 256 to 400.
                tech = 0
                brawler = 0
                hifly = 0
                power = 0
                wrest = PickOne(0, 1)
                heel = 0
                old = 0
                ma = PickOne(0, 1)
                shoot = 1

                setstyles()
                rd.Close()
                fs.Close()

            Case "womens"

                Dim fs As New System.IO.FileStream(Application.StartupPath + "\Templates\Womens.rwt", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(fs)
                Dim num As Integer

                For i = 0 To 49
                    num = rd.ReadLine
                    m.SetValue(num, i)
                Next i

                ' Only tech (2), wrest (16) and old (64) can be set, giving 0 to 82.
                tech = PickOne(0, 1)
                brawler = 0
                hifly = 0
                power = 0
                wrest = PickOne(0, 1)
                heel = 0
                old = PickOne(0, 1)
                ma = 0
                shoot = 0

                setstyles()
                rd.Close()
                fs.Close()

            ' Any type text not matched above gets the same slot draw as random, with ids limited
            ' to 0 through 371.
            Case Else

                Dim num As Integer = Int(Rnd() * 49) + 1

                If num > 49 Then
                    num = 49
                End If

                If num < 30 Then
                    num = 30
                End If

                For y = 0 To num
z1:
                    Dim mval As Integer = Int(Rnd(1) * 372)
                    Select Case mval
                        Case 47, 279, 278, 307, 86, 45, 48, 22, 51, 280, 52
                            GoTo z1
                        Case Else
                            m.SetValue(mval, y)
                    End Select
                Next y

                tech = PickOne(0, 1)
                brawler = PickOne(0, 1)
                hifly = PickOne(0, 1)
                power = PickOne(0, 1)
                wrest = PickOne(0, 1)
                heel = PickOne(0, 1)
                old = PickOne(0, 1)
                ma = PickOne(0, 1)
                shoot = PickOne(0, 1)
        End Select

        ' For every type except random, CheckBox6 overwrites slots 39 through 39 + num with new
        ' ids.
        If CheckBox6.Checked = True Then
            Select Case ComboBox2.SelectedItem.ToString.ToLower
                Case "random"
                Case Else

                    Dim rand = New Random()
                    ' Random.Next excludes its upper bound, so num is 1 to 9. num = 4 replaces
                    ' slots 39 to 43, and at most slots 39 to 48 change. This is a new Random
                    ' instance, separate from the Rnd sequence.
                    Dim num As Integer = rand.Next(1, 10)
                    Dim last = 39 + num

                    For y = 39 To last
z2:
                        ' Ids here run from 1 to 371, and the same list is rejected and redrawn as
                        ' in the random branch.
                        Dim randnum As Integer = rand.Next(1, 372)
                        Select Case randnum
                            Case 47, 279, 278, 307, 86, 45, 48, 22, 51, 280, 52
                                GoTo z2
                            Case Else
                                m.SetValue(randnum, y)
                        End Select
                    Next y


            End Select
        End If


    End Sub

    ''' <summary>
    ''' Picks a first and a last name from per-nationality lists, or from the gimmick lists when
    ''' CheckBox3 is checked, and derives the abbreviation and the hometown from them.
    ''' </summary>
    Sub setname()

        If CheckBox3.Checked = True Then
            gimmickname()
        Else
            Dim total As Integer

            ' Random draws one of the twelve nationalities that have a hometown below; any other
            ' entry is used as it stands.
            If ComboBox1.SelectedItem = "Random" Then
                nationality = PickOne("American", "Japanese", "Russian", "Mexican", "Jamaican", "Israeli", "Samoan", "Canadian", "Italian", "British", "German", "Puerto Rican")
            Else
                nationality = ComboBox1.SelectedItem
            End If

            ' The lists are Names\<nationality>1.dat for first names and Names\<nationality>2.dat
            ' for last names under the startup folder; a nationality with no such files makes the
            ' FileStream open throw.
            Dim fs As New System.IO.FileStream(Application.StartupPath & "\Names\" & nationality & "1.dat", IO.FileMode.Open, IO.FileAccess.Read)
            Dim fs2 As New System.IO.FileStream(Application.StartupPath & "\Names\" & nationality & "2.dat", IO.FileMode.Open, IO.FileAccess.Read)
            Dim rd As New System.IO.StreamReader(fs)
            Dim rd2 As New System.IO.StreamReader(fs2)
            Dim num2 As Integer
            Dim temp As String

            ' The first line of each list is its name count. number1 runs from 1 to total, and the
            ' loop reads that many names and keeps the last one: with total = 200 and Rnd = 0.5,
            ' number1 = 101, so the 101st name is used.
            total = rd.ReadLine()
            num2 = rd2.ReadLine()
            Dim number1 As Integer = Int(Rnd(1) * total) + 1

            For x As Integer = 1 To number1
                temp = rd.ReadLine()
            Next x
            firstname = temp

            Dim number2 As Integer = Int(Rnd(1) * num2) + 1

            For x As Integer = 1 To number2
                temp = rd2.ReadLine()
            Next x
            lastname = temp
            rd.Close()
            rd2.Close()

            wname = firstname + " " + lastname
            ' Chars(0) needs a non-empty first name; an empty line drawn from the list would throw
            ' here.
            abbreviation = (firstname.Chars(0).ToString() & ". " & lastname)

            ' The hometown is the country for the nationality; a nationality outside these twelve
            ' gets Parts Unknown.
            Select Case nationality
                Case "American"
                    hometown = "USA"
                Case "Japanese"
                    hometown = "Japan"
                Case "Russian"
                    hometown = "Russia"
                Case "Mexican"
                    hometown = "Mexico"
                Case "Samoan"
                    hometown = "Samoa"
                Case "Israeli"
                    hometown = "Israel"
                Case "Jamaican"
                    hometown = "Jamaica"
                Case "Canadian"
                    hometown = "Canada"
                Case "Italian"
                    hometown = "Italy"
                Case "British"
                    hometown = "England"
                Case "German"
                    hometown = "Germany"
                Case "Puerto Rican"
                    hometown = "Puerto Rico"
                Case Else
                    hometown = "Parts Unknown"
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Works like setname, except that first names come from &lt;nationality&gt;1fem.dat; last
    ''' names share the same 2.dat list.
    ''' </summary>
    Sub setfemname()
        If CheckBox3.Checked = True Then
            gimmicknamefem()
        Else
            Dim total As Integer

            If ComboBox1.SelectedItem = "Random" Then
                nationality = PickOne("American", "Japanese", "Russian", "Mexican", "Jamaican", "Israeli", "Samoan", "Canadian", "Italian", "British", "German", "Puerto Rican")
            Else
                nationality = ComboBox1.SelectedItem
            End If

            Dim fs As New System.IO.FileStream(Application.StartupPath & "\Names\" & nationality & "1fem.dat", IO.FileMode.Open, IO.FileAccess.Read)
            Dim fs2 As New System.IO.FileStream(Application.StartupPath & "\Names\" & nationality & "2.dat", IO.FileMode.Open, IO.FileAccess.Read)
            Dim rd As New System.IO.StreamReader(fs)
            Dim rd2 As New System.IO.StreamReader(fs2)
            Dim num2 As Integer
            Dim temp As String

            total = rd.ReadLine()
            num2 = rd2.ReadLine()
            Dim number1 As Integer = Int(Rnd(1) * total) + 1

            For x As Integer = 1 To number1
                temp = rd.ReadLine()
            Next x
            firstname = temp

            Dim number2 As Integer = Int(Rnd(1) * num2) + 1

            For x As Integer = 1 To number2
                temp = rd2.ReadLine()
            Next x
            lastname = temp
            rd.Close()
            rd2.Close()

            wname = firstname + " " + lastname
            abbreviation = (firstname.Chars(0).ToString() & ". " & lastname)

            Select Case nationality
                Case "American"
                    hometown = "USA"
                Case "Japanese"
                    hometown = "Japan"
                Case "Russian"
                    hometown = "Russia"
                Case "Mexican"
                    hometown = "Mexico"
                Case "Jamaican"
                    hometown = "Jamaica"
                Case "Israeli"
                    hometown = "Israel"
                Case "Samoan"
                    hometown = "Samoa"
                Case "Canadian"
                    hometown = "Canada"
                Case "Italian"
                    hometown = "Italy"
                Case "British"
                    hometown = "England"
                Case "German"
                    hometown = "Germany"
                Case "Puerto Rican"
                    hometown = "Puerto Rico"
                Case Else
                    hometown = "Parts Unknown"
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Rolls the fifteen random flag bits, then height, the four stats, build and weight. The
    ''' ComboBox3 size class selects the height and weight tables, unless CheckBox4 is checked, in
    ''' which case a single table of its own is used.
    ''' </summary>
    Sub setstats()

        ' Each of these is 0 or 1 with even odds; setflag1 and setflag2 pack them right after this
        ' routine returns.
        ht = PickOne(0, 1)
        uc = PickOne(0, 1)
        hu = PickOne(0, 1)
        htp = PickOne(0, 1)
        dns = PickOne(0, 1)
        ju = PickOne(0, 1)
        coc = PickOne(0, 1)
        su = PickOne(0, 1)
        hcw = PickOne(0, 1)
        mtt = PickOne(0, 1)
        boff = PickOne(0, 1)
        wout = PickOne(0, 1)
        rsub = PickOne(0, 1)
        nos = PickOne(0, 1)
        soc = PickOne(0, 1)

        ' A new Random made for each call supplies the stat offsets and weights, separately from
        ' Rnd, which drives PickOne.
        Dim rando = New Random()
        Dim inchnum As Integer
        Dim numoffeet As Integer


        Select Case CheckBox4.Checked

            Case False
                ' The size text is matched in lower case, so the entries in the list must spell
                ' these names.
                Select Case ComboBox3.SelectedItem.ToString.ToLower
                    Case "small female"
                        numoffeet = 5
                        ' Repeated entries weight the draw: 3 appears twice, 4 to 6 three times
                        ' each and 7 once, so 7 inches comes up once in 12 draws.
                        inchnum = PickOne(3, 3, 4, 4, 4, 5, 5, 5, 6, 6, 6, 7)

                        feet = numoffeet.ToString + "'"
                        inches = inchnum.ToString + """"

                        ' A tens value from 40 to 90 plus Random.Next(0, 9), whose upper bound is
                        ' excluded, gives 40 to 98; for example 80 + 8 = 88.
                        workrate = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        push = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        charisma = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        stamina = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        build = PickOne("lean", "athletic")
                        ' For this size the weight depends only on build; Random.Next(110, 130)
                        ' yields 110 to 129.
                        Select Case build
                            Case "lean"
                                weight = rando.Next(110, 130)
                            Case "athletic"
                                weight = rando.Next(115, 135)
                        End Select
                    Case "average female"
                        ' Five draws in six give 5 feet. The inches list then depends on the feet
                        ' drawn, so 6 feet pairs only with 0 or 1 inch.
                        numoffeet = PickOne(5, 5, 5, 5, 5, 6)
                        Select Case numoffeet
                            Case 5
                                inchnum = PickOne(5, 5, 6, 6, 7, 7, 8, 8, 9, 9, 10, 10)
                            Case 6
                                inchnum = PickOne(0, 0, 1, 1)
                        End Select

                        feet = numoffeet.ToString + "'"
                        inches = inchnum.ToString + """"

                        workrate = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        push = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        charisma = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        stamina = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        build = PickOne("athletic", "athletic", "lean", "bulky")
                        ' Each weight range is looked up by build first and feet second;
                        ' Random.Next excludes its upper bound, so athletic at 5 feet is 115 to
                        ' 144.
                        Select Case build
                            Case "athletic"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(115, 145)
                                    Case 6
                                        weight = rando.Next(135, 150)
                                End Select
                            Case "lean"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(110, 125)
                                    Case 6
                                        weight = rando.Next(115, 135)
                                End Select
                            Case "bulky"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(140, 175)
                                    Case 6
                                        weight = rando.Next(160, 200)
                                End Select


                        End Select

                    Case "large female"
                        ' Large female is 6 feet in three draws of five, and each feet value has
                        ' its own inches list, so heights run from 5'9" to 6'5".
                        numoffeet = PickOne(5, 5, 6, 6, 6)
                        Select Case numoffeet
                            Case 5
                                inchnum = PickOne(9, 9, 10, 10)
                            Case 6
                                inchnum = PickOne(0, 0, 1, 1, 2, 2, 3, 3, 4, 4, 5, 5)
                        End Select

                        feet = numoffeet.ToString + "'"
                        inches = inchnum.ToString + """"
                        workrate = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        push = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        charisma = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        stamina = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        build = PickOne("athletic", "athletic", "muscular", "bulky", "obese")
                        Select Case build
                            Case "athletic"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(120, 145)
                                    Case 6
                                        weight = rando.Next(130, 160)

                                End Select
                            Case "muscular"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(140, 160)
                                    Case 6
                                        weight = rando.Next(150, 175)
                                End Select
                            Case "bulky"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(145, 180)
                                    Case 6
                                        weight = rando.Next(170, 210)

                                End Select

                            Case "obese"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(170, 245)
                                    Case 6
                                        weight = rando.Next(190, 270)
                                End Select
                        End Select

                    Case "giant female"
                        ' Giant female is 6 feet in three draws of four; 7 feet pairs only with 0
                        ' or 1 inch, with 0 twice as likely.
                        numoffeet = PickOne(6, 6, 6, 7)
                        Select Case numoffeet
                            Case 6
                                inchnum = PickOne(6, 6, 7, 7, 8, 8, 9, 9, 10, 10)
                            Case 7
                                inchnum = PickOne(0, 0, 1)
                        End Select

                        feet = numoffeet.ToString + "'"
                        inches = inchnum.ToString + """"

                        workrate = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        push = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        charisma = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        stamina = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        build = PickOne("athletic", "athletic", "muscular", "obese")


                        Select Case build
                            Case "athletic"
                                Select Case numoffeet
                                    Case 6
                                        weight = rando.Next(145, 170)
                                    Case 7
                                        weight = rando.Next(165, 200)

                                End Select
                            Case "muscular"
                                Select Case numoffeet
                                    Case 6
                                        weight = rando.Next(160, 190)
                                    Case 7
                                        weight = rando.Next(180, 215)
                                End Select
                            Case "obese"
                                Select Case numoffeet
                                    Case 6
                                        weight = rando.Next(200, 260)
                                    Case 7
                                        weight = rando.Next(250, 325)
                                End Select
                        End Select

                    Case "small male"
                        ' Small male heights run from 5'3" to 6'2", and the weight range for each
                        ' build depends on the feet drawn.
                        numoffeet = PickOne(5, 5, 5, 6)
                        Select Case numoffeet
                            Case 5
                                inchnum = PickOne(3, 4, 5, 5, 6, 6, 7)
                            Case 6
                                inchnum = PickOne(0, 1, 1, 1, 2, 2)
                        End Select

                        feet = numoffeet.ToString + "'"
                        inches = inchnum.ToString + """"
                        workrate = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        push = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        charisma = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        stamina = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        build = PickOne("lean", "athletic")

                        Select Case build
                            Case "lean"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(125, 155)
                                    Case 6
                                        weight = rando.Next(160, 200)

                                End Select
                            Case "athletic"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(135, 175)
                                    Case 6
                                        weight = rando.Next(180, 215)
                                End Select
                        End Select

                    Case "average male"
                        ' Average male is 6 feet in three draws of four; the repeated entries in
                        ' the 6-foot list favour 3 and 4 inches.
                        numoffeet = PickOne(5, 6, 6, 6)

                        Select Case numoffeet
                            Case 5
                                inchnum = PickOne(6, 7, 8, 9, 10, 10, 10, 11, 11, 11)
                            Case 6
                                inchnum = PickOne(0, 1, 1, 2, 2, 3, 3, 3, 4, 4, 4, 5, 5, 6, 6, 7, 7)
                        End Select

                        feet = numoffeet.ToString + "'"
                        inches = inchnum.ToString + """"
                        workrate = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        push = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        charisma = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        stamina = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        build = PickOne("lean", "athletic", "athletic", "bulky")

                        Select Case build
                            Case "lean"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(145, 200)
                                    Case 6
                                        weight = rando.Next(180, 220)

                                End Select
                            Case "athletic"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(200, 230)
                                    Case 6
                                        weight = rando.Next(230, 255)

                                End Select
                            Case "bulky"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(225, 270)
                                    Case 6
                                        weight = rando.Next(250, 300)

                                End Select

                        End Select

                    Case "large male"
                        ' Large male is always 6 feet, so the weight below depends only on build.
                        numoffeet = 6
                        inchnum = PickOne(6, 7, 8, 8, 9, 9, 10, 10, 11, 11)

                        feet = numoffeet.ToString + "'"
                        inches = inchnum.ToString + """"

                        workrate = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        push = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        charisma = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        stamina = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        build = PickOne("muscular", "athletic", "athletic", "bulky", "obese")

                        Select Case build
                            Case "muscular"
                                weight = rando.Next(280, 325)
                            Case "athletic"
                                weight = rando.Next(250, 280)
                            Case "bulky"
                                weight = rando.Next(300, 345)
                            Case "obese"
                                weight = rando.Next(330, 400)
                        End Select
                    Case "giant male"
                        ' Giant male is 7 feet in two draws of three; the weights reach 499, since
                        ' Random.Next(400, 500) excludes 500.
                        numoffeet = PickOne(6, 7, 7)
                        Select Case numoffeet
                            Case 6
                                inchnum = PickOne(9, 10, 10, 11, 11)
                            Case 7
                                inchnum = PickOne(0, 0, 1, 1, 2, 2, 3, 3, 4, 4, 5, 5, 6, 6, 7, 7)
                        End Select

                        feet = numoffeet.ToString + "'"
                        inches = inchnum.ToString + """"

                        workrate = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        push = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        charisma = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        stamina = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        build = PickOne("muscular", "athletic", "athletic", "bulky", "obese")

                        Select Case build
                            Case "muscular"
                                Select Case numoffeet
                                    Case 6
                                        weight = rando.Next(290, 310)
                                    Case 7
                                        weight = rando.Next(300, 330)
                                End Select
                            Case "athletic"
                                Select Case numoffeet
                                    Case 6
                                        weight = rando.Next(270, 280)
                                    Case 7
                                        weight = rando.Next(300, 315)
                                End Select
                            Case "bulky"
                                Select Case numoffeet
                                    Case 6
                                        weight = rando.Next(320, 345)
                                    Case 7
                                        weight = rando.Next(360, 400)

                                End Select
                            Case "obese"
                                Select Case numoffeet
                                    Case 6
                                        weight = rando.Next(345, 400)
                                    Case 7
                                        weight = rando.Next(400, 500)

                                End Select

                        End Select

                    Case "random"
                        ' Feet 5, 6 and 7 come up 3, 6 and 1 times in ten. The build list gives
                        ' athletic five chances in nine, and each build and feet pair has its own
                        ' weight range.
                        numoffeet = PickOne(5, 5, 5, 6, 6, 6, 6, 6, 6, 7)
                        Select Case numoffeet
                            Case 5
                                inchnum = PickOne(5, 6, 7, 8, 8, 9, 9, 10, 10, 11, 11)
                            Case 6
                                inchnum = PickOne(0, 1, 1, 1, 2, 2, 3, 3, 4, 4, 5, 5, 6, 6, 7, 7, 8, 8, 9, 10, 11)
                            Case 7
                                inchnum = PickOne(0, 0, 0, 1, 2, 2, 2, 3, 4, 5, 6, 7)
                            Case Else
                                inchnum = PickOne(4, 5, 5, 6, 6, 7)

                        End Select

                        feet = numoffeet.ToString + "'"
                        inches = inchnum.ToString + """"

                        workrate = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        push = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        charisma = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        stamina = PickOne(40, 50, 60, 70, 80, 90) + rando.Next(0, 9)
                        build = PickOne("muscular", "athletic", "athletic", "athletic", "athletic", "athletic", "lean", "bulky", "obese")
                        Select Case build
                            Case "muscular"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(185, 220)
                                    Case 6
                                        weight = rando.Next(245, 315)
                                    Case 7
                                        weight = rando.Next(320, 400)
                                End Select

                            Case "athletic"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(150, 210)
                                    Case 6
                                        weight = rando.Next(215, 255)
                                    Case 7
                                        weight = rando.Next(260, 330)
                                End Select

                            Case "lean"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(125, 155)
                                    Case 6
                                        weight = rando.Next(160, 220)
                                    Case 7
                                        weight = rando.Next(230, 360)
                                End Select

                            Case "bulky"
                                Select Case numoffeet

                                    Case 5
                                        weight = rando.Next(185, 220)
                                    Case 6
                                        weight = rando.Next(235, 345)
                                    Case 7
                                        weight = rando.Next(285, 375)
                                End Select
                            Case "obese"
                                Select Case numoffeet
                                    Case 5
                                        weight = rando.Next(225, 300)
                                    Case 6
                                        weight = rando.Next(350, 425)
                                    Case 7
                                        weight = rando.Next(385, 500)
                                End Select


                            Case Else
                                weight = rando.Next(200, 265)

                        End Select

                End Select

            ' With CheckBox4 checked, ComboBox3 is ignored: height is 5'9" to 5'11" or 6'0" to
            ' 6'5", and the stats use shorter tens lists.
            Case True

                numoffeet = PickOne(5, 6)
                Select Case numoffeet
                    Case 5
                        inchnum = PickOne(9, 10, 11)

                    Case 6
                        inchnum = PickOne(0, 1, 2, 3, 4, 5)
                    Case Else
                        inchnum = PickOne(6, 7)


                End Select

                feet = numoffeet.ToString + "'"
                inches = inchnum.ToString + """"


                ' These ranges run from 40 to 68 for workrate, 40 to 58 for push and charisma, and
                ' 40 to 78 for stamina, each being a tens value plus 0 to 8.
                workrate = PickOne(40, 50, 60) + rando.Next(0, 9)
                push = PickOne(40, 50) + rando.Next(0, 9)
                charisma = PickOne(40, 50) + rando.Next(0, 9)
                stamina = PickOne(40, 50, 60, 70) + rando.Next(0, 9)
                build = PickOne("athletic", "athletic", "athletic", "lean", "bulky")

                Select Case build
                    Case "athletic"
                        Select Case numoffeet
                            Case 5
                                weight = rando.Next(185, 210)
                            Case 6
                                weight = rando.Next(215, 255)

                        End Select
                    Case "lean"
                        Select Case numoffeet
                            Case 5
                                weight = rando.Next(155, 185)
                            Case 6
                                weight = rando.Next(160, 220)
                        End Select

                    Case "bulky"
                        Select Case numoffeet
                            Case 5
                                weight = rando.Next(230, 250)
                            Case 6
                                weight = rando.Next(265, 300)
                        End Select
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Uses the same count-then-skip draw as setname, over Names\gimmick1.dat and gimmick2.dat, and
    ''' does not involve any nationality.
    ''' </summary>
    Sub gimmickname()
        Dim total As Integer
        Dim fs As New System.IO.FileStream(Application.StartupPath & "\Names\gimmick1.dat", IO.FileMode.Open, IO.FileAccess.Read)
        Dim fs2 As New System.IO.FileStream(Application.StartupPath & "\Names\gimmick2.dat", IO.FileMode.Open, IO.FileAccess.Read)
        Dim rd As New System.IO.StreamReader(fs)
        Dim rd2 As New System.IO.StreamReader(fs2)
        Dim num2 As Integer
        Dim temp As String

        ' Each list begins with its count; the chosen entry is the number1-th line after it, with
        ' number1 running from 1 to total.
        total = rd.ReadLine()
        num2 = rd2.ReadLine()
        Dim number1 As Integer = Int(Rnd(1) * total) + 1

        For x As Integer = 1 To number1
            temp = rd.ReadLine()
        Next x

        firstname = temp

        Dim number2 As Integer = Int(Rnd(1) * num2) + 1

        For x As Integer = 1 To number2
            temp = rd2.ReadLine()
        Next x
        lastname = temp
        rd.Close()
        rd2.Close()
        wname = firstname + " " + lastname
        abbreviation = (firstname.Chars(0).ToString() & ". " & lastname)
        ' A gimmick name has no nationality, so no hometown.
        hometown = ""

    End Sub
    ''' <summary>
    ''' Works like gimmickname, using gimmick1fem.dat and gimmick2fem.dat.
    ''' </summary>
    Sub gimmicknamefem()
        Dim total As Integer
        Dim fs As New System.IO.FileStream(Application.StartupPath & "\Names\gimmick1fem.dat", IO.FileMode.Open, IO.FileAccess.Read)
        Dim fs2 As New System.IO.FileStream(Application.StartupPath & "\Names\gimmick2fem.dat", IO.FileMode.Open, IO.FileAccess.Read)
        Dim rd As New System.IO.StreamReader(fs)
        Dim rd2 As New System.IO.StreamReader(fs2)
        Dim num2 As Integer
        Dim temp As String

        total = rd.ReadLine()
        num2 = rd2.ReadLine()
        Dim number1 As Integer = Int(Rnd(1) * total) + 1

        For x As Integer = 1 To number1
            temp = rd.ReadLine()
        Next x

        firstname = temp

        Dim number2 As Integer = Int(Rnd(1) * num2) + 1

        For x As Integer = 1 To number2
            temp = rd2.ReadLine()
        Next x
        lastname = temp
        rd.Close()
        rd2.Close()
        wname = firstname + " " + lastname
        abbreviation = (firstname.Chars(0).ToString() & ". " & lastname)
        ' A gimmick name has no nationality, so no hometown.
        hometown = ""
    End Sub

    ''' <summary>
    ''' Chooses one finisher record and loads its name, packed values and flag fields, then packs
    ''' flag1 and flag2 again, since both now hold stale bits.
    ''' </summary>
    Sub Setfinisher()
        Dim fs As New System.IO.FileStream(Application.StartupPath & "\Move Data\Finishers.dat", IO.FileMode.Open, IO.FileAccess.Read)
        Dim rd As New System.IO.StreamReader(fs)
        Dim num As Integer
        Dim rand1 As Integer
        Dim rand2 As Integer
        Dim maxhigh As Integer
        Dim sigmax As Integer
        Dim maxwhigh As Integer

        ' Finishers.dat holds a count line, then 13-line records: name, two halves for f1, two for
        ' f2, f3, then tot, oor, bwr, maxw stored one higher, oom, oot and smove.
        num = rd.ReadLine
        ' fnum runs from 0 to num - 1. The loop reads fnum + 1 whole records and keeps the last,
        ' so with num = 120 and fnum = 7 the eighth record is used.
        Dim fnum As Integer = Int(Rnd(1) * num)

        For y = 0 To fnum
            Finisher = rd.ReadLine
            rand1 = rd.ReadLine
            rand2 = rd.ReadLine
            maxhigh = rd.ReadLine
            sigmax = rd.ReadLine
            maxwhigh = rd.ReadLine
            tot = rd.ReadLine
            oor = rd.ReadLine
            bwr = rd.ReadLine
            ' The stored value is one more than what flag1 packs: a stored 3 gives maxw = 2, which
            ' setflag1 multiplies by 32 to get 64.
            maxw = rd.ReadLine - 1
            oom = rd.ReadLine
            oot = rd.ReadLine
            smove = rd.ReadLine
        Next y
        fs.Close()
        rd.Close()

        ' Each pair is packed as low + 65536 × high, so rand1 = 12 and rand2 = 1 give f1 = 65548.
        f1 = rand1 + 65536 * rand2
        f2 = maxhigh + 65536 * sigmax
        f3 = maxwhigh
        sig = PickOne(0, 1)
        ' fr and ftt are rolled only when the record's rand2 is not 1; otherwise they keep the
        ' values they already had.
        If rand2 <> 1 Then
            fr = PickOne(0, 1)
            ftt = PickOne(0, 1)
        End If
        ' Packs both words again now that tot, oor, bwr, maxw, oom, oot, sig, fr and ftt have
        ' changed.
        setflag1()
        setflag2()


    End Sub

    ''' <summary>
    ''' Builds the crowd taunt sentence from a phrase and a filler, then marks it in flag2.
    ''' </summary>
    Sub setcrowdstring()
        Dim person As String
        ' mf follows CheckBox2 through that box's handler, so the pronoun matches the gender box.
        Select Case mf
            Case 1
                person = "her"
            Case Else
                person = "his"
        End Select
        Dim finalcrowdstring As String
        Dim finalcrowdstring2 As String
        Dim randg As String
        Dim randg2 As String

        ' The ht bit from setstats chooses between two phrase sets. Each phrase has a %sp slot,
        ' filled from a list that is picked by matching the exact phrase text, so a phrase changed
        ' in a PickOne list must also be changed in its Case.
        Select Case ht
            Case 0
                randg = PickOne("yells %sp", "chants %sp with the crowd", "adjusts %gen %sp", "gives the %sp sign", "%sp up the crowd", "asks the crowd %sp")
                Select Case randg
                    Case "yells %sp"
                        finalcrowdstring = PickOne("it's over!", """get up"" at %gen opponent", "loudly, %n appears to be getting a second wind.", "%f", "at the top of %gen lungs")
                    Case "chants %sp with the crowd"
                        finalcrowdstring = PickOne("%f", "%h")
                    Case "adjusts %gen %sp"
                        finalcrowdstring = PickOne("wrist tape", "knee pad", "trunks", "hair", "elbow pad", "boots")
                    Case "gives the %sp sign"
                        finalcrowdstring = PickOne("it's over", "let's go", "%f")
                    Case "%sp up the crowd"
                        finalcrowdstring = PickOne("pumps", "fires", "riles", "hypes")
                    Case "asks the crowd %sp"
                        finalcrowdstring = PickOne("if they're having fun", "if they want to see more", "to get loud", "for support")
                End Select

                ' Placeholders in the filler are replaced literally: %f with the finisher, %h with
                ' the hometown, %n with the full name and %gen with the pronoun. Setfinisher and
                ' the name step must therefore run before this.
                finalcrowdstring = ReplaceText(finalcrowdstring, "%f", Finisher)
                finalcrowdstring = ReplaceText(finalcrowdstring, "%h", hometown)
                finalcrowdstring = ReplaceText(finalcrowdstring, "%n", wname)
                finalcrowdstring = ReplaceText(finalcrowdstring, "%gen", person)

                randg = ReplaceText(randg, "%gen", person)
                ' The phrase's own %gen is filled first, and then the finished filler replaces
                ' %sp: adjusts %gen %sp with boots gives adjusts his boots.
                wcs = ReplaceText(randg, "%sp", finalcrowdstring)
            Case 1
                randg2 = PickOne("yells at %sp", "gives the finger to %sp", "adjusts %gen %sp", "yells %sp", "tells the crowd to %sp", "tells %gen opponent to %sp")
                Select Case randg2
                    Case "yells at %sp"
                        finalcrowdstring2 = PickOne("the ref", "%gen opponent", "the fans", "the crowd", "everyone")
                    Case "gives the finger to %sp"
                        finalcrowdstring2 = PickOne("the ref", "%gen opponent", "the fans", "the crowd", "everyone")
                    Case "adjusts %gen %sp"
                        finalcrowdstring2 = PickOne("wrist tape", "knee pad", "trunks", "hair", "elbow pad", "boots")
                    Case "yells %sp"
                        finalcrowdstring2 = PickOne("I'm better than this schmuck", "shut up at the crowd", "shut up at the ref", "shut up at his opponent")
                    Case "tells the crowd to %sp"
                        finalcrowdstring2 = PickOne("kiss his ass", "shut their mouths", "shut up", "piss off", "bite him")
                    Case "tells %gen opponent to %sp"
                        finalcrowdstring2 = PickOne("kiss his ass", "shut their mouth", "shut up", "piss off", "get lost", "bring it")
                End Select

                finalcrowdstring2 = ReplaceText(finalcrowdstring2, "%f", Finisher)
                finalcrowdstring2 = ReplaceText(finalcrowdstring2, "%h", hometown)
                finalcrowdstring2 = ReplaceText(finalcrowdstring2, "%n", wname)
                finalcrowdstring2 = ReplaceText(finalcrowdstring2, "%gen", person)

                randg2 = ReplaceText(randg2, "%gen", person)
                wcs = ReplaceText(randg2, "%sp", finalcrowdstring2)

        End Select


        ' wc = 1 marks the crowd line in flag2 (value 256), and setflag2 packs the word again
        ' straight away.
        wc = 1
        setflag2()
    End Sub

    ''' <summary>
    ''' Adds a combo half the time; on a no, sufu and cme keep the zeros that Button1_Click set.
    ''' </summary>
    Sub setcombos()
        Dim finanswer As String
        finanswer = PickOne("yes", "no")

        Select Case finanswer

            Case "yes"
                ' Combos.dat is opened relative to the current directory. It holds a count line, a
                ' header line, then three-line records of two numbers and a label.
                Dim comfs As New System.IO.FileStream(".\Move Data\Combos.dat", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(comfs)
                Dim ran As New Random()
                Dim num As Integer = rd.ReadLine
                Dim header As String = rd.ReadLine

                ' Random.Next(1, num) gives 1 to num - 1. The loop reads ranNum + 1 records and
                ' keeps the last, so ranNum = 2 uses the third record after the header.
                Dim ranNum As Integer = ran.Next(1, num)

                Dim ms2 As Integer
                Dim ts2 As Integer

                For x = 0 To ranNum
                    ms2 = rd.ReadLine()
                    ts2 = rd.ReadLine()
                    Dim head As String = rd.ReadLine()
                Next x

                ' The first value goes into the high half: ms2 = 3 and ts2 = 10 give 3 × 65536 +
                ' 10 = 196618.
                sufu = ts2 + 65536 * ms2
                cme = 1
                setflag2()
                rd.Close()
                comfs.Close()

            Case "no"


        End Select

    End Sub

    ''' <summary>
    ''' Adds a corner move half the time; on a no, cm1 to cm3 and crme keep the zeros that
    ''' Button1_Click set.
    ''' </summary>
    Sub setcornermoves()
        Dim canswer As String
        canswer = PickOne("yes", "no")

        Select Case canswer

            Case "yes"
                Dim comfs As New System.IO.FileStream(".\Move Data\Corner.dat", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(comfs)
                Dim ran As New Random()
                Dim num As Integer = rd.ReadLine
                Dim header As String = rd.ReadLine
                ' Corner.dat has the same count and header lines, with four-line records of three
                ' numbers and a label; the 1 to num - 1 draw and the keep-last loop choose the
                ' record the same way as in setcombos.
                Dim ranNum As Integer = ran.Next(1, num)


                For x = 0 To ranNum
                    cm1 = rd.ReadLine()
                    cm2 = rd.ReadLine()
                    cm3 = rd.ReadLine()
                    Dim head As String = rd.ReadLine()
                Next x

                ' crme = 1 marks the corner move in flag2 (value 65536).
                crme = 1
                setflag2()
                rd.Close()
                comfs.Close()

            Case "no"


        End Select

    End Sub

    ''' <summary>
    ''' Draws five dive values, each of them independently.
    ''' </summary>
    Sub setdives()
        ' The argument Int(Rnd() * 76) is evaluated first, giving 0 to 75, and then PickOne
        ' returns 0 or that value with even odds, so a dive is 0 with probability 1/2 + 1/152.
        dive1 = PickOne(0, Int(Rnd() * 76))
        dive2 = PickOne(0, Int(Rnd() * 76))
        dive3 = PickOne(0, Int(Rnd() * 76))
        dive4 = PickOne(0, Int(Rnd() * 76))
        dive5 = PickOne(0, Int(Rnd() * 76))

    End Sub

    ''' <summary>
    ''' Half the time, reads a nickname template from Names\Nicknames.dat, relative to the current
    ''' directory, and fills its placeholders; otherwise it clears nickname.
    ''' </summary>
    Sub setnickname()
        Dim ganswer As String
        Dim person As String = "his"
        Dim pronoun As String = "he"
        ganswer = PickOne("yes", "no")

        Select Case ganswer

            Case "yes"
                Dim nfs As New System.IO.FileStream(".\Names\Nicknames.dat", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(nfs)
                Dim num As Integer = rd.ReadLine()
                Dim ran As New Random()
                ' rNum runs from 1 to num - 1. The loop reads rNum + 1 lines after the count and
                ' keeps the last, so rNum = 4 takes the fifth nickname.
                Dim rNum As Integer = ran.Next(1, num)
                Dim temp

                For x = 0 To rNum
                    temp = rd.ReadLine()
                Next x
                rd.Close()
                nfs.Close()

                ' %fn must be replaced before %f, because %f is a prefix of %fn; with the order
                ' swapped, %fn would become the finisher followed by n. Here %n stands for the
                ' nationality, not the full name as in setcrowdstring.
                temp = ReplaceText(temp, "%fn", firstname)
                temp = ReplaceText(temp, "%f", Finisher)
                temp = ReplaceText(temp, "%ln", lastname)
                temp = ReplaceText(temp, "%gen1", person)
                temp = ReplaceText(temp, "%gen2", pronoun)
                temp = ReplaceText(temp, "%n", nationality)
                temp = ReplaceText(temp, "%h", hometown)
                nickname = temp


            Case "no"
                nickname = ""


        End Select

    End Sub

    ''' <summary>
    ''' Works like setnickname, with her and she as the pronouns and Names\NicknamesFem.dat as the
    ''' list.
    ''' </summary>
    Sub setnicknamefem()
        Dim ganswer As String
        Dim person As String = "her"
        Dim pronoun As String = "she"
        ganswer = PickOne("yes", "no")

        Select Case ganswer

            Case "yes"
                Dim nfs As New System.IO.FileStream(".\Names\NicknamesFem.dat", IO.FileMode.Open, IO.FileAccess.Read)
                Dim rd As New System.IO.StreamReader(nfs)
                Dim num As Integer = rd.ReadLine()
                Dim ran As New Random()
                Dim rNum As Integer = ran.Next(1, num)
                Dim temp


                For x = 0 To rNum

                    temp = rd.ReadLine()
                Next x
                rd.Close()
                nfs.Close()

                temp = ReplaceText(temp, "%fn", firstname)
                temp = ReplaceText(temp, "%f", Finisher)
                temp = ReplaceText(temp, "%ln", lastname)
                temp = ReplaceText(temp, "%gen1", person)
                temp = ReplaceText(temp, "%gen2", pronoun)
                temp = ReplaceText(temp, "%n", nationality)
                temp = ReplaceText(temp, "%h", hometown)
                nickname = temp


            Case "no"
                nickname = ""


        End Select

    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Seeds Rnd from the system timer, so PickOne and the Rnd draws differ from one run to the
        ' next.
        Randomize()

        ' These defaults give setmoves and setstats a selected item to read; for Random, the
        ' ComboBox3 handler leaves CheckBox2 as it is.
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedItem = "Random"
        ComboBox3.SelectedItem = "Random"


    End Sub
    ''' <summary>
    ''' Switches the type list to Jobber or back to Random. It also clears nickname, because a
    ''' checked CheckBox4 makes Button1_Click skip the nickname step.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            ComboBox2.SelectedItem = "Jobber"
        Else
            ComboBox2.SelectedItem = "Random"
        End If
        nickname = ""
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            ' setcrowdstring reads mf to choose between her and his.
            mf = 1
        Else
            mf = 0
        End If
        ' Keeps the size class on the same gender. Setting ComboBox3 here runs its handler, which
        ' sets CheckBox2 to the value it already has; CheckedChanged is raised only on a real
        ' change, so the two handlers do not loop.
        If CheckBox2.Checked = True Then
            If ComboBox3.SelectedItem = "Small Male" Then
                ComboBox3.SelectedItem = "Small Female"
            ElseIf ComboBox3.SelectedItem = "Average Male" Then
                ComboBox3.SelectedItem = "Average Female"
            ElseIf ComboBox3.SelectedItem = "Large Male" Then
                ComboBox3.SelectedItem = "Large Female"
            ElseIf ComboBox3.SelectedItem = "Giant Male" Then
                ComboBox3.SelectedItem = "Giant Female"
            End If
        Else
            If ComboBox3.SelectedItem = "Small Female" Then
                ComboBox3.SelectedItem = "Small Male"
            ElseIf ComboBox3.SelectedItem = "Average Female" Then
                ComboBox3.SelectedItem = "Average Male"
            ElseIf ComboBox3.SelectedItem = "Large Female" Then
                ComboBox3.SelectedItem = "Large Male"
            ElseIf ComboBox3.SelectedItem = "Giant Female" Then
                ComboBox3.SelectedItem = "Giant Male"
            End If
        End If
    End Sub

    ''' <summary>
    ''' The TNM.INF range is read only in the random branch of setmoves, so checking this box forces
    ''' Random and locks the type list; unchecking it only unlocks the list.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            ComboBox2.SelectedItem = "Random"
            ComboBox2.Enabled = False
        Else
            ComboBox2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns one of its arguments at random; repeated arguments raise that value's odds, as the
    ''' height and build tables rely on.
    ''' </summary>
    Private Function PickOne(ByVal ParamArray choices() As Object) As Object

        Dim lowerBound As Integer = LBound(choices)
        Dim upperBound As Integer = UBound(choices)
        ' LBound is 0 and UBound is n - 1, so the index is Int(n × Rnd()), which runs from 0 to n
        ' - 1 because Rnd stays below 1. With four choices and Rnd = 0.6, Int(2.4) = 2 picks the
        ' third. Callers depend on implicit conversion of the Object result.
        Dim index As Integer = Int((upperBound - lowerBound + 1) * Rnd() + lowerBound)
        PickOne = choices(index)

    End Function

    ''' <summary>
    ''' Replaces every occurrence of from_str in txt with to_str, working left to right and taking
    ''' matches that do not overlap.
    ''' </summary>
    Function ReplaceText(ByVal txt As String, ByVal from_str As String, ByVal to_str As String) As String
        Dim from_len As Int16 = Len(from_str)
        Dim pos As Int16
        Dim result As String

        ' Each match appends the text before it plus to_str and then skips past the match, so
        ' inserted text is never scanned again. For %gen %sp with %sp to boots: InStr gives 6, the
        ' result becomes %gen boots, and the empty remainder ends the loop.
        Do While Len(txt) > 0
            pos = InStr(txt, from_str)
            If pos = 0 Then
                result = result & txt
                txt = ""
            Else
                result = result & Microsoft.VisualBasic.Left(txt, pos - 1) & to_str
                txt = Mid$(txt, pos + from_len)
            End If
        Loop

        ReplaceText = result
    End Function

    ''' <summary>
    ''' Keeps CheckBox2 in step with the size list: a female size checks it, Random leaves it alone,
    ''' and any other entry unchecks it.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Select Case ComboBox3.SelectedItem.ToString.ToLower
            Case "small female"
                CheckBox2.Checked = True
            Case "average female"
                CheckBox2.Checked = True
            Case "large female"
                CheckBox2.Checked = True
            Case "giant female"
                CheckBox2.Checked = True
            Case "random"

            Case Else
                CheckBox2.Checked = False

        End Select

    End Sub

    ''' <summary>
    ''' Clears nickname, because Button1_Click skips the nickname roll while CheckBox3 is checked.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        nickname = ""


    End Sub
End Class
