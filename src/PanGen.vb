''' <summary>
''' Builds a random pantheon as formatted text in a rich text box and lets the user edit, save and
''' print it. GenButton calls genPantheon, which declares fresh word pools and uses its own Random
''' to pick the deity count, genders, names and relations. For single words it calls gen, and for
''' lists it calls splic; splic blanks each entry it uses, so no entry repeats within one pantheon,
''' and the pools reset on the next call. Generating sets ContentBox to read-only, and Edit unlocks
''' it and shows the formatting buttons, which act only while it is unlocked. Printing writes a
''' temporary RTF file, which is deleted when the form closes.
''' </summary>
Public Class PanGen

    ''' <summary>
    ''' Shared by gen and splic for word picks; genPantheon uses its own local Random for structure,
    ''' so the two streams are independent.
    ''' </summary>
    Private Shared randGen As New Random

    ''' <summary>
    ''' Only forwards to genPantheon, so the same generation can run without a click.
    ''' </summary>
    Private Sub GenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenButton.Click

        genPantheon()

    End Sub

    'generates the Pantheon; this is its own function in case I want to call it again without a button
    Public Sub genPantheon()

        ' After the first run the caption stays at this text; later runs set it again.
        GenButton.Text = "Generate New Pantheon"

        'formatting stuff
        Dim italf As New Font(ContentBox.Font, FontStyle.Italic)
        ' Both fonts copy ContentBox's base family and size and change only the style: italic for
        ' the section headers, bold for deity names.
        Dim boldf As New Font(ContentBox.Font, FontStyle.Bold)

        'name parts
        Dim name1A() As String = {"D", "R", "K", "T", "N", "B", "L", "S", "J", "C", "Z", "Ch", "Tr", "Dr", "Th", "F", "M", "P", "G", "V", "Fr", "Fl", "Kr", "Cr", "Sh", "Ar", "Al", _
                                  "El", "Er", "En", "X", "Ad", "An", "Or", "Ael", "Is", "Il", "In", "Aer", "Id", "D", "R", "K", "T", "N", "M", "L", "Sc", "J", "C"}
        ' Duplicate entries such as "a" make those parts likelier, because every pick below is
        ' uniform over indexes; the same holds for the other word arrays.
        Dim name2A() As String = {"a", "e", "i", "o", "u", "y", "ae", "a", "ou", "ea", "a", "e", "i", "o", "ai", "'", "ae", "a", "oa", "ea"}
        ' Index 10 is the apostrophe entry; the name loop forces it when it skips a random middle
        ' part.
        Dim name3A() As String = {"r", "l", "k", "n", "m", "t", "v", "z", "d", "ll", "'", "tr", "kl", "ch", "sh", "th", "rr", "nd", "s", "ss", "x", "ck", "r", "sk", "t", "nd", "kr", "l", "z", "r", "nc", _
                                  "k", "n", "m", "t", "v", "z", "d", "ph", "r", "l", "k", "n", "m", "t", "v", "z", "d", "ll", "ss", "n", "s", "ly", "yl", "yr", "ry", "nn", "ns", "ndr"}
        ' The final entry, index 36, is empty, so using it adds nothing to the name.
        Dim name4A() As String = {"an", "ar", "er", "in", "ax", "el", "el", "il", "in", "er", "ar", "an", "el", "or", "ur", "ix", "en", "i", "if", "al", "e", "y", "oe", "av", "ev", "y", "im", "ol", "ac", "oc", "ic", "ael", "ael", _
                                  "ak", "ual", "oal", ""}
        ' In this array and nameAMCF, index 30 is the trailing empty entry, used as "no ending";
        ' the name loop relies on both arrays keeping that index.
        Dim nameAMF() As String = {"ra", "a", "an", "n", "en", "ri", "li", "la", "a", "ea", "es", "as", "ai", "er", "ah", "'", "u", "us", "ai", "on", "i", "ath", "eth", "ah", "a", "ae", "ra", "a", "an", "n", ""}
        Dim nameAMCF() As String = {"om", "o", "ro", "n", "on", "ri", "li", "lo", "o", "us", "es", "us", "ai", "er", "oh", "ao", "u", "us", "ai", "on", "i", "ath", "eth", "o", "or", "os", "n", "o", "us", "um", ""}

        'types of deities the character can associate with
        Dim portfolioGOD() As String = {"Thunder", "Mountains", "the Plains", "the Sea", "Earth", "the Underworld", "Death", "Life", "Sleep", "Love", "Lust", "War", "Peace", "Battle", "Valour", "Music", "Dance", "Celebration", "Dreams", "Nightmares", "Marriage", _
                                        "the Hearth", "the Forge", "Science", "Alchemy", "Inspiration", "Youth", "Wisdom", "Knowledge", "Disease", "Nature", "Time", "Fate", "Good", "Evil", "Crossroads", "Tricksters", "Winter", "Summer", "Spring", "Autumn", "Creation", "Destruction", _
                                        "Luck", "Medicine", "the Wind", "Strife", "Magic", "Night", "Day", "Fire", "Water", "Light", "Darkness", "Desire", "Prophecy", "Victory", "Law", "Wrath", "the Stars", "the Moon", "the Sun", "Chaos", "Vengeance", "Abundance", "Souls", "Dusk", "Dawn", "Memory", "Fear", "Madness", "Oaths", "Names", "Beauty", "Strength", "Wishes", "the Sky", "Joy", "Sorrow", "Justice", "Truth", "Pity", "Opposites", "Sex"}
        Dim portfolioGODESS() As String = {"Rain", "Hunting", "Cats", "Messengers", "Runaways", "Thieves", "Assassins", "Courtesans", "Solstices", "Storms", "Holidays", "Feasts", "Candles", "Cooking", _
                                           "the Wilderness", "Dogs", "Fog", "Friendship", "Courtship", "Diplomacy", "Cities", "Passion", "Sacrifice", "Death Rites", "Business", "Jesters", "Silence", "Rivers", "Forests", "Agriculture", _
                                           "Warriors", "Charisma", "Travel", "Poetry", "Borders", "Deceit", "Lovers", "Snow", "the Desert", "Flowers", "Tournaments", "Gambling", "Debts", "Ghosts", "Mercenaries", "Intoxicants", _
                                           "Shame", "Misery", "Torment", "Orphans", "Theatre", "Astrology", "Astronomy", "Psychology", "Money", "Brawls", "Shadows", "Birds", "Resurrection", "Keys", "Mysteries", "Arrogance", _
                                           "Whistling", "Secrets", "Graves", "Armor", "Archery", "Famine", "Duels", "Fertility", "Innocence", "Midnight", "Witches", "Seduction", "Horses", "Fish", "Daydreams", "Politics", _
                                           "Revelry", "the Undead"}
        ' Sized to hold every entry of both lists, goddess domains after god domains, so any deity
        ' can draw from either list through this array.
        Dim portfolio(portfolioGOD.Length + portfolioGODESS.Length - 1) As String
        For n As Integer = 0 To portfolio.Length - 1
            If n < portfolioGOD.Length Then
                portfolio(n) = portfolioGOD(n)
            Else
                ' Goddess entries shift down by the god list's length; if that length were L,
                ' portfolio(L) would hold portfolioGODESS(0).
                portfolio(n) = portfolioGODESS(n - portfolioGOD.Length)
            End If
        Next

        'options
        Dim beauty() As String = {"very beautiful", "extremely beautiful", "eerily beautiful", "unusually beautiful", "almost plain", "very plain", "surprisingly ugly", "divinely beautiful", "an exotic beauty", "surprisingly plain", "blindingly beautiful", "quite beautiful", "shockingly beautiful", "somewhat plain"}
        Dim skin() As String = {"pale", "dark", "tanned", "fair", "very pale", "ivory", "tanned", "ebony", "fair", "sallow", "bronzed", "brown", "ashen", "copper"}
        ' Empty entries let the hair length be left out; the trailing spaces let the next hair
        ' word join directly.
        Dim hairlen() As String = {"long ", "short ", "short ", "long ", "shoulder length ", "waist length ", "", "", ""}
        Dim hairtype() As String = {"flowing ", "swirling ", "curly ", "straight ", "rippling ", "wavy ", "flowing ", "", "", ""}
        Dim haircolor() As String = {"dark brown", "gold", "black", "pale golden", "light brown", "russet", "red", "white", "dark grey", "light grey", "red", "auburn", "flaming red", "bright red", "dark red", "black", "pale red", "dark golden", "medium brown", "black", "cinnamon"}
        Dim eyes() As String = {"tree bark", "shimmering crystals", "the green sea", "green leaves", "summer sky", "stormy seas", "moonlight", "fresh snow", "fallen leaves", "the night sky", "the blue ocean", "golden sand", "shining silver", "dark earth", "red wine", "banked coals", "a wild wolf's", "deep pits", "bright emeralds", "dark rubies", "deep pools", "sapphires", "sparkling amber", "forest moss", "bluejay eggs", "garnets", "storm clouds", "lightning bolts", "cold iron", "new", "fire opals", "black opals", "purple flames", "gleaming steel", "amethyst", "jade", "spring greenery", "rusted metal", "polished oak", "bronze discs"}
        Dim height() As String = {"short", "very short", "tall", "tall", "very tall", "of average height", "surprisingly short", "very tall", "average height", "medium height"}
        Dim build() As String = {"slender", "of average build", "somewhat muscular", "muscular", "very muscular", "broad", "very slender", "slightly plump", "of hearty build", "solidly built", "willowy"}
        Dim fpexp() As String = {"is usually smiling", "is always smiling", "is usually frowning", "looks somewhat malicious", "is usually laughing", "seldom smiles", "often looks sly", "rarely laughs", "generally appears mischievious", "often appears angry", "often seems angry", "looks rather smug", "tends to look sad", "sometimes seems very sad", "looks somewhat insane", "almost never smiles", "almost never frowns", "has a faraway expression", "usually has a guarded expression", "generally has a blissful expression"}
        ' A few entries end with a comma, so the sentence reads "wears scant clothing, dyed ...".
        Dim outfit() As String = {"opulent robes", "rich robes", "simple robes", "a cloak", "armor", "simple clothes", "armor and a helmet", "peasants' clothes", "a hooded cloak", "elegant clothing", "little clothing,", "light armor", "stylized armor", "a tattered cloak", "light and airy robes", "scant clothing,", "formal attire", "worn, ragged clothing", "leather armor", "chain mail"}
        ' splic blanks only the slot it picks, so a colour listed several times, such as "grey",
        ' can still appear again in the same pantheon.
        Dim color() As String = {"medium red", "medium blue", "violet", "pale orange", "medium yellow", "medium green", "blue", "dark green", "light green", "dark blue", "pale blue", "dark red", "red", "burnt orange", "yellow", "pale violet", "silver", "gold", "bronze", "grey", "white", "black", "brown", "dark grey", "pale brown", "dark brown", "green", "beige", "blue", "red", "dark violet", "pale yellow", "pale gold", "dark gold", "dark bronze", "dark yellow", "bright scarlet", "bright blue", "bright green", "dark aqua", "tan", "blue", "light grey", "yellow", "dark blue", "dark red", "grey", "grey", "grey", "golden"}
        Dim worship() As String = {"many", "few", "numerous", "surprisingly few", "vast flocks of", "almost fanatical", "few, but dedicated", "large numbers of", "many", "surprisingly numerous"}
        Dim worship2() As String = {"the rites they perform", "the holidays they observe", "the clothing they wear", "their tattoos", "the weapons they bear", "their jewelry", "the symbols they wear", "the magic they wield", "the ritual greetings they use", "the shrines in their homes", "the charms they carry with them", "their daily prayers", "their secret language", "their hairstyle", "their ritual scars", "the way they conduct themselves"}
        Dim worship3() As String = {"men", "women", "youths", "the elderly", "warriors", "magic", "commoners", "nobles", "merchants", "lawbreakers", "wanderers", "priests", "clerics", "city dwellers", "village folk", "the wealthy", "the poor"}
        Dim shrines() As String = {"a few", "many", "a small number of", "quite a few", "a large number of", "more than a few", "a respectable amount of", "numerous", "many", "widespread"}
        Dim shrines2() As String = {"temples to", "shrines to", "statues of", "depictions of", "offerings to", "sacrifices to", "carvings of", "altars dedicated to", "temples to", "shrines to"}
        Dim shrines3() As String = {"at crossroads", "in cities", "in small villages", "in large cities", "near rivers", "in forests", "in meadows", "in mountains", "just outside of cities", "on lonely roads", "near bridges", "at the edge of forests", "in the foothills of mountains", "near lakes", "on islands", "in most cities", "in most villages", "in military outposts"}
        Dim eventsA() As String = {"rocky relationship", "tempestuous relationship", "scandalous relationship", "affectionate relationship", "rough relationship", "competetive relationship", "one-sided relationship", "lustful relationship", "great debates", "mercurial relationship", "happy relationship", "unhappy relationship", "unhealthy relationship", "illicit relationship", "affair", "adventures", "epic battles", "duels", "ongoing arguements", "many adventures", "many misadventures", "constant scheming", "vast travels", "tumultuous affairs", "wild romance", "daring adventures", "ill-fated romance", "friendship", "enduring friendship", "unlikely friendship", "ill-fated adventures"}
        Dim actB() As String = {"help", "give aid to", "hinder", "challenge", "appear to", "give advice to", "occasionally mislead", "have relationships with", "send visions to", "send dreams to", "sometimes place obstacles in the way of", "place challenges before", "give help to", "pose riddles to", "help", "give some help to", "sometimes hinder"}
        Dim events() As String = {"mortal heroes", "great mortal heroes", "virtuous mortals", "mortal villians", "wicked mortals", "mortal heroes", "distressed mortals", "mortals in dire need", "random mortals", "charismatic mortals", "mortal leaders", "great mortal leaders", "epic mortal heroes", "peasants who ask for aid", "mortal magic-users", "mortal warriors", "great mortal warriors", "mortals seeking vengeance", "mortals with quests", "mortals seeking forgiveness"}

        ' Its length, 2, sets the range of the gender roll, so a deity's gender value is an index
        ' into this array.
        Dim gender() As String = {"female", "male"} '0=f, 1=m

        'actual pantheon creation
        Dim temp As String

        Dim sizeRoll As Integer
        Dim lastDeity As Integer
        Dim chiefCount As Integer
        Dim d As Random

        ' Parallel arrays indexed by deity: deities holds names and genders holds the 0 or 1 code,
        ' both sized to lastDeity + 1.
        Dim genders() As Integer, deities() As String
        Dim p1, p2, p3, p4, femaleEnding, maleEnding As Integer
        Dim pronoun, possessive, objectPronoun As String
        Dim femaleRel(), maleRel() As String

        temp = "" 'initial reset

        d = New Random
        ' sizeRoll only matters when it is 2, one chance in 7: then the base count is 3 to 12,
        ' otherwise 4 to 7. Next excludes its upper bound.
        sizeRoll = d.Next(0, 7)

        If sizeRoll = 2 Then
            ' Next excludes 13, so this is 3 to 12; with the chief count added, the largest
            ' pantheon has 14 indices, 15 deities.
            lastDeity = d.Next(3, 13)
        Else
            lastDeity = d.Next(4, 8)
        End If

        'determines whether a chief deity exists
        chiefCount = d.Next(1, 3)
        ' chiefCount is 1 or 2 and is the number of chief deities; lastDeity grows by the same
        ' amount. Example: base 5 and chiefCount 2 give lastDeity 7, so 8 deities with indices 0
        ' and 1 as chiefs.
        If chiefCount = 1 Then
            temp = temp & "  Chief Deity:"
            lastDeity = lastDeity + 1
        Else
            temp = temp & "  Chief Deities:"
            lastDeity = lastDeity + 2
        End If

        ' Upper bound lastDeity gives lastDeity + 1 deities, at least 5, so the relation loop
        ' below always has other deities to pick.
        ReDim deities(lastDeity)
        deities(0) = "certain mortals"

        ReDim genders(lastDeity)
        ' 30 is the empty slot in both ending arrays, so a name gets no ending unless a later roll
        ' replaces one of these.
        femaleEnding = 30
        maleEnding = 30
        For i As Integer = 0 To lastDeity
            ' 0 is female and 1 is male, as in gender.
            genders(i) = d.Next(0, gender.Length)

            'character name parts
            p1 = d.Next(0, name1A.Length)
            p2 = d.Next(0, name2A.Length)
            ' About 8 names in 9 get a random middle part; the rest get the apostrophe at index
            ' 10.
            If d.Next(0, 9) <> 1 Then
                p3 = d.Next(0, name3A.Length)
            Else
                p3 = 10
            End If
            ' Half the time the fourth part is random, which can still land on the empty index 36;
            ' otherwise it is forced empty.
            If d.Next(0, 2) = 1 Then
                p4 = d.Next(0, name4A.Length)
            Else
                p4 = 36
            End If

            ' Half the names get a gendered ending. Only the array matching the gender gets a real
            ' index, and the other stays at its empty slot 30, so at most one suffix is added.
            ' Example: "K", "a", "'", "" and ending "ra" give "Ka'ra".
            If d.Next(0, 2) = 1 Then
                Select Case genders(i)
                    Case 0
                        femaleEnding = d.Next(0, nameAMF.Length)
                        maleEnding = 30
                    Case 1
                        maleEnding = d.Next(0, nameAMCF.Length)
                        femaleEnding = 30
                End Select
            Else
                femaleEnding = 30
                maleEnding = 30
            End If

            'makes a full name for the character
            deities(i) = name1A(p1) & name2A(p2) & name3A(p3) & name4A(p4) & nameAMF(femaleEnding) & nameAMCF(maleEnding)
        Next

        'creates the initial output
        For i As Integer = 0 To lastDeity
            'outputs before the deity
            If i = chiefCount Then
                ' The header goes before the first non-chief deity, index chiefCount.
                temp = temp & ControlChars.CrLf & ControlChars.CrLf & "  Other Deities:"
            End If
            ' Together with the next line this leaves a blank line between deity entries.
            temp = temp & ControlChars.CrLf

            'outputs the deity
            temp = temp & ControlChars.CrLf & ControlChars.Tab & deities(i)

            'determines the gender of the deity
            Select Case genders(i)
                ' Only 0 and 1 occur, so exactly one title is appended.
                Case 0
                    temp = temp & ", the Goddess of "
                Case 1
                    temp = temp & ", the God of "
            End Select

            'determines the portfolio of the deity
            If i < chiefCount Then
                ' Chief deities, the indices below chiefCount, take domains only from portfolioGOD;
                ' the rest draw from the combined list.
                temp = temp & splic(portfolioGOD, 3, 0)
            Else
                ' splic blanks what it takes from portfolio, so the domains of later deities and
                ' every "associated with" list avoid domains already used in this pantheon.
                temp = temp & splic(portfolio, 3, 0)
            End If

            'determines the character's gender
            pronoun = ""
            ' Reset each pass; every deity gets its own pronoun set from its gender code.
            possessive = ""
            objectPronoun = ""
            Select Case genders(i)
                Case 0
                    pronoun = "She"
                    possessive = "Her"
                    objectPronoun = "her"
                Case 1
                    pronoun = "He"
                    possessive = "His"
                    objectPronoun = "him"
            End Select

            'adds the character's descriptions
            temp = temp & (", is " & gen(beauty) & ", with " & gen(skin))
            ' hairlen and hairtype carry their own trailing spaces, so when either is empty no
            ' double space appears before the colour.
            temp = temp & " skin, " & gen(hairlen) & gen(hairtype)
            temp = temp & gen(haircolor) & " hair, and eyes the color of "
            ' With b = 1, splic makes one pick, and that eye description is then used up for the
            ' remaining deities.
            temp = temp & splic(eyes, 1, 0) & ". " & pronoun & " is "
            temp = temp & gen(height) & " and " & gen(build)
            ' Bounds 2 and 0 give one or two colours, such as "red" or "red and dark blue",
            ' lowercased to fit mid-sentence.
            temp = temp & ", and " & gen(fpexp) & ". " & pronoun & " usually wears " & gen(outfit) & " dyed " & splic(color, 2, 0).ToLower() & "."
            temp = temp + ControlChars.CrLf + ControlChars.Tab
            ' One to three further domains from the same shared pool; ToLower makes entries such
            ' as "Thunder" read as plain words.
            temp = temp & pronoun & " is also associated with " & splic(portfolio, 3, 0).ToLower & ". " & pronoun & " "
            temp = temp & "is often worshipped by " & gen(worship3) & ". " & possessive & " " & gen(worship)
            temp = temp & " followers can be primarily distinguished by " & gen(worship2) & ". "
            temp = temp & "There are " & gen(shrines) & " " & gen(shrines2) & " " & objectPronoun & " " & gen(shrines3) & ". "
            ' The sentence is left open here and finishes with " with " and the partner's name
            ' once the loop below has chosen the partner.
            temp = temp & "There are many myths involving " & possessive.ToLower & " " & gen(eventsA)

            'determines the relationship (god or goddess)
            Dim partner, relative As Integer
            partner = 0
            relative = 0
            ' Repeats until partner is another deity and relative is neither this deity nor deity
            ' 0; partner and relative may be the same deity. Starting both at 0 forces at least one
            ' draw.
            Do While partner = i Or relative = i Or relative = 0
                ' Each pass draws both values again, even if only one of them failed the
                ' condition.
                partner = d.Next(0, deities.Length)
                relative = d.Next(0, deities.Length)
            Loop

            ' The partner can be any deity other than this one, chiefs included.
            temp = temp & " with " & deities(partner) & ". " & pronoun & " is the "
            'adds the relationship (god or goddess)
            Select Case genders(i)
                Case 0
                    ' Repeated entries such as "sister" make those relations likelier; the array
                    ' is rebuilt on each pass, but its contents never change.
                    femaleRel = {"mother", "sister", "daughter", "cousin", "wife", "sister", "sister", "aunt", "daughter", "niece"}
                    temp = temp & gen(femaleRel)
                Case 1
                    maleRel = {"father", "brother", "brother", "brother", "son", "cousin", "husband", "uncle", "son", "nephew"}
                    temp = temp & gen(maleRel)
            End Select

            ' relative is never index 0, so the first chief deity is never named as anyone's
            ' relative.
            temp = temp & " of " & deities(relative) & ". " & pronoun & " is known to "
            temp = temp & gen(actB) & " " & gen(events) & ". "
            ' The whole text so far is assigned again, which discards earlier formatting, so the
            ' steps below reapply the header and name styles to everything on every pass.
            ContentBox.Text = temp

            'formats the output
            If ContentBox.Find("Chief Deity") = -1 Then
                ' "Chief Deities:" does not contain "Chief Deity", since the words differ at "ies"
                ' and "y"; a miss on the singular form therefore means the plural header is
                ' present.
                ContentBox.Select(ContentBox.Find("Chief Deities:"), "Chief Deities:".Length)
            Else
                ContentBox.Select(ContentBox.Find("Chief Deity:"), "Chief Deity:".Length)
            End If
            ContentBox.SelectionFont = italf
            ' The "Other Deities" header exists only once the loop has reached index chiefCount,
            ' so earlier passes skip it.
            If ContentBox.Find("Other Deities") <> -1 Then
                ContentBox.Select(ContentBox.Find("Other Deities:"), "Other Deities:".Length)
                ContentBox.SelectionFont = italf
            End If
            For Each x As String In deities
                If x IsNot "certain mortals" Then
                    ' The first search uses the default options, which ignore case; the later ones
                    ' start after the last match and match case.
                    Dim pos As Integer = ContentBox.Find(x)
                    While pos >= 0
                        ContentBox.Select(pos, x.Length)
                        ContentBox.SelectionFont = boldf
                        ' Find returns -1 once no further match exists, which ends the loop; every
                        ' occurrence gets bold, including mentions as another deity's partner or
                        ' relative.
                        pos = ContentBox.Find(x, pos + 1, RichTextBoxFinds.MatchCase)
                    End While
                End If
            Next x
        Next i

        'locks and such
        ContentBox.ReadOnly = True
        ' The formatting buttons stay hidden until EditButton is pressed.
        EditTools.Visible = False
        ContentBox.Cursor = Cursors.Default

    End Sub

    'puts words in lists (like it's 1999!)
    Public Function splic(ByRef stuff() As String, ByVal b As Integer, ByVal a As Integer) As String
        ' splic builds a list like "A, B and C" from distinct picks. Its side effect is the main
        ' rule: each chosen entry is overwritten with an empty string in the caller's array, so
        ' later calls on the same array never reuse it.
        Dim combined As String = ""

        ' Next excludes b, so count is from a to b - 1; the loop then makes count + 1 picks. With
        ' b = 3 and a = 0 that is one to three items.
        Dim count As Integer = randGen.Next(a, b)

        Dim pick As Integer

        For i As Integer = 0 To count
            pick = randGen.Next(0, stuff.Length)
            ' Empty entries count as used. The array must hold at least count + 1 non-empty
            ' entries, or this loop never ends.
            While stuff(pick) = "" 'makes sure that old content isn't re-used
                pick = randGen.Next(0, stuff.Length)
            End While
            combined = combined & stuff(pick)
            ' The array is changed in place, so the caller's copy loses this entry for the rest of
            ' its lifetime.
            stuff(pick) = "" 'erases old content
            ' For count 2: i = 0 adds ", ", i = 1 adds " and ", and i = 2 adds nothing, giving "A,
            ' B and C". For count 0 there is no separator.
            If i < (count - 1) Then
                combined = combined & ", "
            ElseIf i < count Then
                combined = combined & " and "
            End If
        Next

        Return combined
    End Function

    'generates a random searial choice
    Public Function gen(ByVal stuff() As String) As String
        ' A uniform pick that leaves the array unchanged, so the same word can repeat across
        ' deities.
        Return stuff(randGen.Next(0, stuff.Length))
    End Function

    'file save button
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        Dim result As DialogResult

        ' Nothing is written unless the user confirms with OK.
        result = SaveFileDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            ' SaveFile with only a path writes rich text format, so the bold and italic styling is
            ' kept.
            ContentBox.SaveFile(SaveFileDialog1.FileName)
            If MsgBox("Pantheon saved as " + SaveFileDialog1.FileName + ControlChars.CrLf + ControlChars.CrLf + "Open file?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Process.Start on a file path opens it in whatever program the system links to
                ' that file type.
                Process.Start(SaveFileDialog1.FileName)
            End If
        End If

    End Sub

    'edit button
    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click

        ' This reverses the lock set at the end of genPantheon, and the formatting buttons check
        ' it before acting.
        ContentBox.ReadOnly = False
        EditTools.Visible = True
        ContentBox.Cursor = Cursors.IBeam

    End Sub

    'editing buttons
    Private Sub BoldBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoldBtn.Click
        ' Built from ContentBox's base font, so applying it also resets the selection's family and
        ' size to the box's.
        Dim boldf As New Font(ContentBox.Font, FontStyle.Bold)

        ' "Is Nothing = False" is evaluated as (SelectedText Is Nothing) = False; together with
        ' the ReadOnly test, this bolds only while editing is enabled.
        If ContentBox.SelectedText Is Nothing = False And ContentBox.ReadOnly = False Then
            ContentBox.SelectionFont = boldf
        End If

    End Sub

    Private Sub ItalBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItalBtn.Click
        ' The same rules as BoldBtn_Click apply, with italic in place of bold.
        Dim italf As New Font(ContentBox.Font, FontStyle.Italic)

        If ContentBox.SelectedText Is Nothing = False And ContentBox.ReadOnly = False Then
            ContentBox.SelectionFont = italf
        End If

    End Sub

    Private Sub UnformatBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnformatBtn.Click

        ' SelectionFont is Nothing when the selection mixes fonts, so that case, and the read-only
        ' mode, leave the text unchanged.
        If ContentBox.SelectionFont Is Nothing = False And ContentBox.ReadOnly = False Then
            ' This keeps the selection's font family but sets size 10 and no style.
            ContentBox.SelectionFont = New Font(ContentBox.SelectionFont.FontFamily, 10, FontStyle.Regular)
        End If

    End Sub

    'link button
    Private Sub linklbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linklbl.Click
        ' The shell opens the address in the default web browser.
        Process.Start("http://www.examplestudio.example/")
    End Sub

    'link button for the online version
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' The shell opens this address the same way as linklbl_Click.
        Process.Start("http://www.examplestudio.example/pangen.php")
    End Sub

    'printing
    Private Sub PrintBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBtn.Click

        ' Cancel skips the print; OK leads to printing on the default printer without any further
        ' dialog.
        If MsgBox("Your results will print to your default printer.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then

            ' In the system's temporary folder, and overwritten on each print. It stays after
            ' printing starts because Process.Start does not wait for the printing program to read
            ' it; delTemp removes it when the form closes.
            Dim temp As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "temp.rtf")
            ContentBox.SaveFile(temp)

            Dim startInfo As New ProcessStartInfo
            ' Shell execution is needed for the "print" verb; it hands the file to the program
            ' registered to print this file type.
            startInfo.UseShellExecute = True

            ' Required print verb
            startInfo.Verb = "print"

            ' Send window to back so user does not see it
            startInfo.WindowStyle = ProcessWindowStyle.Hidden

            ' Name of File to Print
            startInfo.FileName = temp

            ' Start the process
            Process.Start(startInfo)

        End If


    End Sub

    'in case the temp file hasn't been deleted yet
    Private Sub delTemp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Same path as in PrintBtn_Click.
        Dim temp As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "temp.rtf")
        ' Runs on every close, not only after a print; the check skips the delete when nothing was
        ' printed.
        If System.IO.File.Exists(temp) Then
            System.IO.File.Delete(temp)
        End If
    End Sub

End Class
