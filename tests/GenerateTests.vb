''' <summary>
''' Each Generate job, from Form1's own controls to the .TNM file that an OK writes.
''' </summary>
Public Class GenerateTests

    ' Line numbers in the export, counted from 0.
    Const WrestlerName As Integer = 5, Abbreviation As Integer = 6, FirstMove As Integer = 7, Finisher As Integer = 57
    Const Workrate As Integer = 61, Push As Integer = 62, Charisma As Integer = 63, Stamina As Integer = 69
    ''' <summary>
    ''' Flag1, Flag2 and Styles are bit fields, so the tests below test single bits with And instead
    ''' of comparing whole values.
    ''' </summary>
    Const Weight As Integer = 71, Flag1 As Integer = 72, Flag2 As Integer = 74, Combo As Integer = 75, Taunt As Integer = 77
    Const CornerMoves As Integer = 79, Nickname As Integer = 82
    Const Gender As Integer = 83, Hometown As Integer = 84, Height As Integer = 85, Styles As Integer = 94

    ''' <summary>
    ''' The tests expect none of these move numbers in slots 39 onward of an extended template, nor
    ''' in any slot of an unsafe or random roll.
    ''' </summary>
    ReadOnly DrawnAgain As Integer() = {47, 279, 278, 307, 86, 45, 48, 22, 51, 280, 52}

    ' The entries of a data file beside the program, after its count line.
    Private Shared Function Entries(ByVal folder As String, ByVal file As String) As String()
        ' Skip(1) drops the count line, so index 0 here is the first real entry.
        Return IO.File.ReadAllLines(IO.Path.Combine(folder, file)).Skip(1).ToArray()
    End Function

    Private Shared Function Moves(ByVal export As String()) As Integer()
        Return export.Skip(FirstMove).Take(50).Select(Function(line) CInt(line)).ToArray()
    End Function

    Private Shared Function Template(ByVal name As String) As Integer()
        ' Array Equal also compares lengths, so a template file must hold exactly fifty numbers to
        ' match the slots.
        Return IO.File.ReadAllLines(IO.Path.Combine("Templates", name & ".rwt")).Select(Function(line) CInt(line)).ToArray()
    End Function

    <Fact()>
    Public Sub OkWritesTheChosenNationalityTemplateAndSize()
        OnOwnThread(Sub()
                        Dim form As Form1 = ShownForm1()
                        form.ComboBox1.SelectedItem = "Japanese"
                        form.ComboBox2.SelectedItem = "Technician"
                        form.ComboBox3.SelectedItem = "Large Male"
                        Dim export As String() = Generate(form)
                        ' Splitting on single spaces expects a two-word name. An entry that itself
                        ' contained a space would fail the Contains checks.
                        Dim name As String() = export(WrestlerName).Split(" "c)
                        Assert.Contains(name(0), Entries("Names", "Japanese1.dat"))
                        Assert.Contains(name(1), Entries("Names", "Japanese2.dat"))
                        ' The abbreviation is first initial, a dot, a space and the surname, so
                        ' "Ab Cd" becomes "A. Cd".
                        Assert.Equal(name(0).Chars(0) & ". " & name(1), export(Abbreviation))
                        Assert.Equal("Japan", export(Hometown))
                        Assert.Equal(Template("Technician"), Moves(export))
                        ' Only entries at indexes 0, 13, 26 and so on, the first line of each
                        ' 13-line block, are accepted as a finisher.
                        Assert.Contains(export(Finisher), Entries("Move Data", "Finishers.dat").Where(Function(line, i) i Mod 13 = 0))
                        ' Large Male heights from 6'6" to 6'11" match: one digit 6 to 9, or 10 or
                        ' 11, then the inch mark, which is doubled inside the VB string.
                        Assert.Matches("^6'([6-9]|1[01])""$", export(Height))
                        ' InRange is inclusive, so 250 and 399 both pass.
                        Assert.InRange(CInt(export(Weight)), 250, 399)
                        Assert.DoesNotContain("%", export(Taunt) & export(Nickname))
                    End Sub)
    End Sub

    <Fact()>
    Public Sub DivaAfterAStyledWrestlerExportsStyleWord0()
        OnOwnThread(Sub()
                        Dim form As Form1 = ShownForm1()
                        form.ComboBox2.SelectedItem = "Luchador"
                        ' The same form is reused, so the Diva roll must reset the styles line to
                        ' " 0" instead of keeping the Luchador bits. The line is written with a
                        ' leading space.
                        Assert.NotEqual("0", Generate(form)(Styles).Trim())
                        form.ComboBox2.SelectedItem = "Diva"
                        Assert.Equal(" 0", Generate(form)(Styles))
                    End Sub)
    End Sub

    <Fact()>
    Public Sub CancelWritesNothing()
        ' Generate has just emptied the export folder. After Cancel no file exists there, so it
        ' returns Nothing.
        OnOwnThread(Sub() Assert.Null(Generate(ShownForm1(), False)))
    End Sub

    <Fact()>
    Public Sub FemaleTakesAFemaleNameAndSize()
        OnOwnThread(Sub()
                        Dim form As Form1 = ShownForm1()
                        form.ComboBox3.SelectedItem = "Large Male"
                        ' Checking female maps the size to its female counterpart, and unchecking
                        ' maps it back. Choosing a female size sets the box in turn.
                        form.CheckBox2.Checked = True
                        Assert.Equal("Large Female", form.ComboBox3.SelectedItem)
                        form.CheckBox2.Checked = False
                        Assert.Equal("Large Male", form.ComboBox3.SelectedItem)
                        form.ComboBox3.SelectedItem = "Small Female"
                        Assert.True(form.CheckBox2.Checked)
                        form.ComboBox1.SelectedItem = "Italian"
                        Dim export As String() = Generate(form)
                        Assert.Contains(export(WrestlerName).Split(" "c)(0), Entries("Names", "Italian1fem.dat"))
                        Assert.Equal("1", export(Gender))
                    End Sub)
    End Sub

    <Fact()>
    Public Sub GimmickedTakesAGimmickNameAndNoNicknameOrHometown()
        OnOwnThread(Sub()
                        Dim form As Form1 = ShownForm1()
                        ' A plain roll must first write a hometown, so the empty hometown later
                        ' comes from the gimmick box and not from chance.
                        Assert.NotEqual("", Generate(form)(Hometown))
                        form.CheckBox3.Checked = True
                        ' Names are random, so several rolls are needed; a single roll could pass
                        ' by luck.
                        For roll As Integer = 1 To 5
                            Dim export As String() = Generate(form)
                            Dim name As String() = export(WrestlerName).Split(" "c)
                            Assert.Contains(name(0), Entries("Names", "gimmick1.dat"))
                            Assert.Contains(name(1), Entries("Names", "gimmick2.dat"))
                            Assert.Equal({"", ""}, {export(Nickname), export(Hometown)})
                            ' The label must open with the exact name that the file received.
                            Assert.StartsWith("Name: " & export(WrestlerName) & vbCrLf, My.MyProject.Forms.Dialog1.Label1.Text)
                        Next roll
                    End Sub)
    End Sub

    <Fact()>
    Public Sub JobberKeepsToTheJobberTemplateAndCeilings()
        OnOwnThread(Sub()
                        Dim form As Form1 = ShownForm1()
                        ' The earlier roll leaves state on the form, so the checks below also show
                        ' that the jobber roll clears what it left.
                        Generate(form)
                        form.CheckBox4.Checked = True
                        Assert.Equal("Jobber", form.ComboBox2.SelectedItem)
                        Dim export As String() = Generate(form)
                        Assert.Equal(Template("Jobber"), Moves(export))
                        Assert.InRange(CInt(export(Workrate)), 40, 68)
                        Assert.InRange(CInt(export(Push)), 40, 58)
                        Assert.InRange(CInt(export(Charisma)), 40, 58)
                        ' These ceilings are inclusive: workrate 68, push and charisma 58, stamina
                        ' 78.
                        Assert.InRange(CInt(export(Stamina)), 40, 78)
                        Assert.Equal({"", "", ""}, {export(Finisher), export(Taunt), export(Nickname)})
                        ' Nor the last wrestler's finisher values, special move, combo, corner moves or their flag bits.
                        Assert.All(export.Skip(Finisher + 1).Take(3).Concat({export(Stamina + 1), export(Combo)}).Concat(export.Skip(CornerMoves).Take(3)), Sub(line) Assert.Equal(" 0", line))
                        ' The mask adds up to 2042, with 480 covering 32, 64, 128 and 256, so none
                        ' of those Flag1 bits may be set.
                        Assert.Equal(0, CInt(export(Flag1)) And (2 Or 8 Or 16 Or 480 Or 512 Or 1024))
                        ' Here the mask is 65796, and none of its Flag2 bits may be set.
                        Assert.Equal(0, CInt(export(Flag2)) And (4 Or 256 Or 65536))
                        form.CheckBox4.Checked = False
                        Assert.Equal("Random", form.ComboBox2.SelectedItem)
                    End Sub)
    End Sub

    <Fact()>
    Public Sub ComboAndCornerRollsThatAnswerNoExportNoneOfAnEarlierWrestlers()
        OnOwnThread(Sub()
                        Dim form As Form1 = ShownForm1()
                        ' Forty rolls on one form are kept in order, so later rolls can be checked
                        ' against state that earlier ones left.
                        Dim rolls As String()() = Enumerable.Range(1, 40).Select(Function(roll) Generate(form)).ToArray()
                        ' Flag2's bit, first line and line count of the combo, then of the corner moves.
                        For Each part As Integer() In {New Integer() {4, Combo, 1}, New Integer() {65536, CornerMoves, 3}}
                            Dim lines As Func(Of String(), IEnumerable(Of String)) = Function(export) export.Skip(part(1)).Take(part(2))
                            ' FindIndex returns -1 when no roll has a nonzero line. Skip(0) then
                            ' searches all forty rolls.
                            Dim firstWith As Integer = Array.FindIndex(rolls, Function(export) lines(export).Any(Function(line) line <> " 0"))
                            ' At least one later roll must have its Flag2 bit clear and every line
                            ' at " 0", which shows that a roll answering no does not keep an
                            ' earlier wrestler's moves.
                            Assert.Contains(rolls.Skip(firstWith + 1), Function(export) (CInt(export(Flag2)) And part(0)) = 0 AndAlso lines(export).All(Function(line) line = " 0"))
                        Next part
                    End Sub)
    End Sub

    <Fact()>
    Public Sub MaskSetsThe2048BitOfFlag1()
        OnOwnThread(Sub()
                        Dim form As Form1 = ShownForm1()
                        form.CheckBox1.Checked = True
                        For roll As Integer = 1 To 5
                            ' And 2048 isolates the bit, giving 2048 when it is set and 0
                            ' otherwise, on each of the five rolls.
                            Assert.Equal(2048, CInt(Generate(form)(Flag1)) And 2048)
                        Next roll
                    End Sub)
    End Sub

    <Fact()>
    Public Sub ExtendTemplateRewritesSlotsFrom39To48()
        OnOwnThread(Sub()
                        Dim form As Form1 = ShownForm1()
                        form.ComboBox2.SelectedItem = "Brawler"
                        form.CheckBox6.Checked = True
                        Dim export As String() = Generate(form)
                        Dim slots As Integer() = Moves(export)
                        Dim brawler As Integer() = Template("Brawler")
                        ' Extending must set bit 1 of the styles line.
                        Assert.Equal(1, CInt(export(Styles)) And 1)
                        Assert.Equal(brawler.Take(39), slots.Take(39))
                        ' NotEqual on the pair of slots 39 and 40 passes if either slot differs
                        ' from the template.
                        Assert.NotEqual(brawler.Skip(39).Take(2), slots.Skip(39).Take(2))
                        ' Slot 49 keeps the template move, yet it is also checked against
                        ' DrawnAgain below, so the Brawler template's slot 49 must not be in that
                        ' list.
                        Assert.Equal(brawler(49), slots(49))
                        Assert.All(slots.Skip(39), Sub(move) Assert.DoesNotContain(move, DrawnAgain))
                    End Sub)
    End Sub

    <Fact()>
    Public Sub UnsafeExportDrawsBelowTheGamesMoveCount()
        IO.Directory.CreateDirectory(IO.Path.Combine("..", "DATA"))
        ' The file is written before the thread starts, and its second line is 60. The draws below
        ' are expected to stay under that count.
        IO.File.WriteAllLines(IO.Path.Combine("..", "DATA", "TNM.INF"), {"test stand-in", "60", "[End]"})
        OnOwnThread(Sub()
                        Dim form As Form1 = ShownForm1()
                        form.ComboBox2.SelectedItem = "Technician"
                        form.CheckBox5.Checked = True
                        ' Checking unsafe forces the style to Random and disables the style box.
                        ' Unchecking re-enables it.
                        Assert.Equal("Random", form.ComboBox2.SelectedItem)
                        Assert.False(form.ComboBox2.Enabled)
                        Dim slots As Integer() = Moves(Generate(form))
                        Assert.All(slots, Sub(move) Assert.InRange(move, 0, 59))
                        Assert.All(slots, Sub(move) Assert.DoesNotContain(move, DrawnAgain))
                        form.CheckBox5.Checked = False
                        Assert.True(form.ComboBox2.Enabled)
                    End Sub)
    End Sub

    <Fact()>
    Public Sub RandomTemplateFills31To50SlotsWithoutTheMovesDrawnAgain()
        OnOwnThread(Sub()
                        Dim slots As Integer() = Moves(Generate(ShownForm1()))
                        ' Without unsafe, moves span 0 to 371 inclusive.
                        Assert.All(slots, Sub(move) Assert.InRange(move, 0, 371))
                        Assert.All(slots, Sub(move) Assert.DoesNotContain(move, DrawnAgain))
                        ' At most two of the first 31 slots may be 0, so 29 filled slots pass and
                        ' 28 fail.
                        Assert.InRange(slots.Take(31).Count(Function(move) move = 0), 0, 2)
                    End Sub)
    End Sub

End Class
