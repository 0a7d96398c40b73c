''' <summary>
''' Loads a character save file into fMemoryStream and finds each field by walking a chain of
''' 1-based byte offsets. Most offsets are computed from lengths and counts read just before them,
''' and values are stored in public fields and frmMain controls. LoadChar drives the parse through
''' the GetByte, GetShort, GetInteger, GetSingle and GetString readers and records each position in
''' a loc field. SetValue writes edits straight to the disk file at those positions, so the memory
''' copy matches the disk only after the next load. Clear must run before a fresh load, because
''' skill and mastery state accumulates. Other methods back up the save and rewrite the winsys.dxb
''' and winsys.dxg files beside it.
''' </summary>
Public Class clsCharacter

    ''' <summary>
    ''' Set to the length of fMemoryStream after a load. The end-of-file check in LoadChar reads the
    ''' 32-bit value at FileSize - 34, and FormatFileSize turns this value into the kilobyte text
    ''' shown after the character name.
    ''' </summary>
    Public FileSize As Long
    ''' <summary>
    ''' Holds a byte-for-byte copy of the loaded file, and every Get reader uses it when no stream
    ''' is passed. OpenFile swaps in a new stream on each normal load, and an abandoned load closes
    ''' it, after which reads throw until the next successful load.
    ''' </summary>
    Public fMemoryStream As New System.IO.MemoryStream

    Public Name As String
    Public Level As Integer
    Public Experience As Integer
    Public ModifierPoints As Integer
    Public SkillPoints As Integer
    Public Gold As Integer
    Public Gender As Short
    Public ClassName As String
    ''' <summary>
    ''' Stays 0 for header version 1 files. Otherwise it holds the byte found at locClassTag, which
    ''' LoadChar adds into the positions of the player version byte and the character name.
    ''' </summary>
    Public ClassTag As Short
    Public Difficulty As Short
    Public MainQuest As Boolean
    ''' <summary>
    ''' Raw byte from locMainQuest. MainQuest is True for any nonzero value, while the
    ''' copy-to-main-quest menu item is disabled only when this byte is exactly 1.
    ''' </summary>
    Public MainQuestInt As Short
    Public CompassState As Short
    Public CharacterTexture As String
    Public TunicColor As String
    Public MasteriesAllowed As Short
    Public MasteryOne As String
    Public MasteryOneTree As String
    Public MasteryOneSkillNum As Short
    Public MasteryTwo As String
    Public MasteryTwoTree As String
    Public MasteryTwoSkillNum As Short
    Public ReclamationPointsUsed As Short
    Public PlayTimeInSeconds As Integer
    Public Health As Single
    Public Energy As Single
    Public Strength As Single
    Public Intelligence As Single
    Public Dexterity As Single
    Public NumberOfDeaths As Short
    Public NumberOfKills As Integer
    Public ExperienceFromKills As Integer
    Public HealthPotionsUsed As Integer
    Public ManaPotionsUsed As Integer
    Public HitsReceived As Integer
    Public HitsInflicted As Integer
    Public CriticalHitsReceived As Integer
    Public CriticalHitsInflicted As Integer
    Public GreatestDamageDealt As Single
    Public GreatestMonsterKilledNormal As String
    Public GreatestMonsterKilledNormalLevel As Short
    ''' <summary>
    ''' Each Length field keeps the raw length byte of its difficulty's record, because the next
    ''' record's position is computed from it as location + length * 2 + 125. The critical hits
    ''' field follows the legendary record at location + length * 2 + 115.
    ''' </summary>
    Public GreatestMonsterKilledNormalLength As Short
    Public GreatestMonsterKilledNormalColor As System.Drawing.Color
    Public GreatestMonsterKilledEpic As String
    Public GreatestMonsterKilledEpicLevel As Short
    Public GreatestMonsterKilledEpicLength As Short
    Public GreatestMonsterKilledEpicColor As System.Drawing.Color
    Public GreatestMonsterKilledLegendary As String
    Public GreatestMonsterKilledLegendaryLevel As Short
    Public GreatestMonsterKilledLegendaryLength As Short
    Public GreatestMonsterKilledLegendaryColor As System.Drawing.Color
    ''' <summary>
    ''' Read as a 16-bit value. LoadInventory treats sack 1 as the main inventory and sacks 2 to 4
    ''' as Bag1 to Bag3, and the bag label shows one less than this count.
    ''' </summary>
    Public NumberOfSacks As Short
    Public CurrentSack As Short
    Public NumberOfItems As Integer
    Public NumberOfBag1Items As Integer
    Public NumberOfBag2Items As Integer
    Public NumberOfBag3Items As Integer
    Public NumWaypointsNormal As Short
    Public NumWaypointsEpic As Short
    Public NumWaypointsLegendary As Short
    Public NumMarkersNormal As Short
    Public NumMarkersEpic As Short
    Public NumMarkersLegendary As Short
    Public NumRebirthsNormal As Short
    Public NumRebirthsEpic As Short
    Public NumRebirthsLegendary As Short
    ''' <summary>
    ''' Receives the same byte as NumWaypointsLegendary during LoadChar. SetWaypoint and
    ''' ResetNumWaypoints never touch it, so it keeps the count as read from the file while the
    ''' other count changes.
    ''' </summary>
    Public OrigNumWaypointsLegendary As Short

    ''' <summary>
    ''' Flags indexed by difficulty 0 to 2 and city 0 to 29. When IT is False, LoadWaypoints clears
    ''' cities 22 to 29 for all difficulties, so those cities can be set only for files whose header
    ''' version is not 1.
    ''' </summary>
    Private Waypoints(2, 29) As Boolean

    ''' <summary>
    ''' One entry per difficulty. Each is the 16 bytes at a starting point location written as
    ''' decimal values joined with colons, the same text form used in RebirthID, so
    ''' GetStartingLocationName can match by string equality.
    ''' </summary>
    Private StartingPoints(2) As String
    ''' <summary>
    ''' Parallel to RebirthID by index: entry n names the location whose identifier text is
    ''' RebirthID(n). InitializeRebirths fills both arrays for indexes 0 to 148.
    ''' </summary>
    Private RebirthLocation(148) As String
    Private RebirthID(148) As String

    ''' <summary>
    ''' Parallel arrays kept in step by AddSkill, so one index gives a skill's path, value byte,
    ''' enabled byte, record address and path length. Clear sizes each to a single placeholder slot
    ''' at 0, so real skills run from 1 to Skills().
    ''' </summary>
    Private SkillNames() As String
    Private SkillValues() As Short
    Private SkillEnabled() As Short
    Private SkillLocations() As Integer
    Private SkillLengths() As Short

    Public TQCharPath As String
    Public ITCharPath As String
    Public File As String
    Public Version As String
    Public ITVersion As String
    Public HeaderVersion As Short
    Public PlayerVersion As Short
    ''' <summary>
    ''' Set by LoadChar from the header version: False when the header label reads "1", True
    ''' otherwise. It selects the offsets used for the character name, teleport data, waypoints and
    ''' difficulty. It also decides whether cities 22 to 29 are active and whether rebirth entries
    ''' 102 to 148 and the tombstone lines are shown.
    ''' </summary>
    Public IT As Boolean
    ''' <summary>
    ''' The loc fields hold 1-based byte positions in the currently loaded file, the same numbering
    ''' used by GetByte and by FilePut in SetValue. LoadChar recomputes them on every load, and most
    ''' depend on counts read earlier, so they are valid only for the file they were read from.
    ''' </summary>
    Public locGender As Integer
    Public locClassTag As Integer
    Public locCharName As Integer
    Public locLevel As Integer
    Public locMaxLevel As Integer
    Public locPlayerLevel As Integer
    Public locExperience As Integer
    Public locModifierPoints As Integer
    Public locSkillPoints As Integer
    Public locGold As Integer
    Public locDifficulty As Integer
    Public locMainQuest As Integer
    Public locCompassState As Integer
    Public locCharacterTexture As Integer
    Public locMasteriesAllowed As Integer
    Public locMasteryOne As Integer
    Public locMasteryTwo As Integer
    Public locReclamationPointsUsed As Integer
    Public locPlayTimeInSeconds As Integer
    Public locHealth As Integer
    Public locEnergy As Integer
    Public locStrength As Integer
    Public locIntelligence As Integer
    Public locDexterity As Integer
    Public locNumberOfDeaths As Integer
    Public locNumberOfKills As Integer
    Public locExperienceFromKills As Integer
    Public locHealthPotionsUsed As Integer
    Public locManaPotionsUsed As Integer
    Public locHitsReceived As Integer
    Public locHitsInflicted As Integer
    Public locCriticalHitsReceived As Integer
    Public locCriticalHitsInflicted As Integer
    Public locGreatestDamageDealt As Integer
    Public locGreatestMonsterKilledNormal As Integer
    Public locGreatestMonsterKilledEpic As Integer
    Public locGreatestMonsterKilledLegendary As Integer
    Public locNumberOfSacks As Integer
    Public locCurrentSack As Integer
    Public locNumberOfItems As Integer
    Public locNumberOfBag1Items As Integer
    Public locNumberOfBag2Items As Integer
    Public locNumberOfBag3Items As Integer
    Public locWaypointsNormal As Integer
    Public locWaypointsEpic As Integer
    Public locWaypointsLegendary As Integer
    Public locMarkersNormal As Integer
    Public locMarkersEpic As Integer
    Public locMarkersLegendary As Integer
    Public locRebirthsNormal As Integer
    Public locRebirthsEpic As Integer
    Public locRebirthsLegendary As Integer
    Public locStartingPointNormal As Integer
    Public locStartingPointEpic As Integer
    Public locStartingPointLegendary As Integer
    Public locInventoryStart As Integer
    ''' <summary>
    ''' Both are the gender byte plus a fixed base of 62 or 96, because a class name of that many
    ''' bytes sits before them. For a gender byte of 7 they are 69 and 103.
    ''' </summary>
    Public locUniqueID As Integer
    Public locStreamData As Integer

    Public UseAlternate As Boolean
    Public Alternate As Boolean

    ''' <summary>
    ''' Describes one item record. The l fields are 1-based positions of each part inside the file,
    ''' the Length fields are the string lengths read there, and the remaining fields hold the
    ''' values read. LoadInventory fills one per item, following each part's length to find the next
    ''' part.
    ''' </summary>
    Public Structure Item
        Dim lBaseName As Integer
        Dim lItemAttached As Integer
        Dim lPointX As Integer
        Dim lPointY As Integer
        Dim lPrefixName As Integer
        Dim lRelicBonus As Integer
        Dim lRelicName As Integer
        Dim lSeed As Integer
        Dim lSuffixName As Integer
        Dim lVar1 As Integer
        Dim ItemAttached As Byte
        Dim PrefixName As String
        Dim PrefixNameLength As Short
        Dim Record As String
        Dim RecordLength As Short
        Dim RelicBonus As String
        Dim RelicBonusLength As Short
        Dim RelicName As String
        Dim RelicNameLength As Short
        Dim Seed As Integer
        Dim SuffixName As String
        Dim SuffixNameLength As Short
        Dim Var1 As Integer
        Dim X As Integer
        Dim Y As Integer
    End Structure

    ''' <summary>
    ''' Each array leaves index 0 unused. LoadInventory sizes an array to its item count so items
    ''' occupy 1 to the count, and the display loop starts at 1.
    ''' </summary>
    Public Inventory() As Item
    Public Bag1() As Item
    Public Bag2() As Item
    Public Bag3() As Item
    Public Equipped() As Item

    ''' <summary>
    ''' Resets the character fields, the skill and inventory arrays and the related frmMain
    ''' controls. LoadChar does not reset skills or mastery labels itself, so this must run before a
    ''' different file is loaded. LoadChar also calls it when a load is abandoned, which empties
    ''' File.
    ''' </summary>
    Public Sub Clear()
        Try
            File = ""
            Level = -1

            ' Size 0 leaves one placeholder slot, so UBound returns 0 when there are no skills and
            ' the UBound + 1 growth in AddSkill stores the first skill at index 1.
            ReDim SkillNames(0)
            ReDim SkillValues(0)
            ReDim SkillEnabled(0)
            ReDim SkillLocations(0)
            ReDim SkillLengths(0)

            ReDim Inventory(0)
            ReDim Bag1(0)
            ReDim Bag2(0)
            ReDim Bag3(0)
            ReDim Equipped(0)

            Name = ""
            Experience = 0
            ModifierPoints = 0
            SkillPoints = 0
            Gold = 0
            Gender = 0
            Difficulty = 0
            MainQuest = False
            MainQuestInt = 0
            CompassState = 0
            CharacterTexture = ""
            MasteriesAllowed = 0
            MasteryOne = ""
            MasteryTwo = ""
            MasteryOneTree = ""
            MasteryTwoTree = ""
            MasteryOneSkillNum = -1
            MasteryTwoSkillNum = -1
            ReclamationPointsUsed = 0
            PlayTimeInSeconds = 0
            Health = 0
            Energy = 0
            Strength = 0
            Intelligence = 0
            Dexterity = 0
            NumberOfDeaths = 0
            NumberOfKills = 0
            ExperienceFromKills = 0
            HealthPotionsUsed = 0
            ManaPotionsUsed = 0
            HitsReceived = 0
            HitsInflicted = 0
            CriticalHitsReceived = 0
            CriticalHitsInflicted = 0
            GreatestDamageDealt = 0
            GreatestMonsterKilledNormal = ""
            GreatestMonsterKilledNormalLevel = 0
            GreatestMonsterKilledNormalColor = System.Drawing.Color.Black
            GreatestMonsterKilledEpic = ""
            GreatestMonsterKilledEpicLevel = 0
            GreatestMonsterKilledEpicColor = System.Drawing.Color.Black
            GreatestMonsterKilledLegendary = ""
            GreatestMonsterKilledLegendaryLevel = 0
            GreatestMonsterKilledLegendaryColor = System.Drawing.Color.Black
            NumWaypointsNormal = 0
            NumWaypointsEpic = 0
            NumWaypointsLegendary = 0
            NumRebirthsNormal = 0
            NumRebirthsEpic = 0
            NumRebirthsLegendary = 0
            OrigNumWaypointsLegendary = 0

            ' These lines touch WinForms controls directly, so Clear has to be called on the
            ' thread that owns frmMain.
            frmMain.lblCharacterName.Text = ""
            frmMain.lblCharacterName.Visible = False

            frmMain.lstSkills.Items.Clear()
            frmMain.lstSkillsIndex.Items.Clear()
            frmMain.cmdResetMasteryOne.Enabled = False
            frmMain.cmdResetMasteryTwo.Enabled = False
            frmMain.cmdDeleteSkill.Enabled = False
            ' LoadChar treats "<None>" in these labels as a free mastery slot, so resetting the
            ' text here is what lets the next load fill both slots again.
            frmMain.lblMasteryOne.Text = "<None>"
            frmMain.lblMasteryTwo.Text = "<None>"
            frmMain.lblSkillRecord.Text = ""
            frmMain.lblSkillLevel.Text = ""

        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Character clear failed.", "(Character Clear Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the highest index rather than a length. Because slot 0 is the placeholder from
    ''' Clear, this equals the number of skills added, for example 3 after three AddSkill calls.
    ''' </summary>
    Public Function Skills() As Short
        Return UBound(SkillNames)
    End Function

    ''' <summary>
    ''' These accessors index the skill arrays without range checks, so an index above Skills()
    ''' raises IndexOutOfRangeException in the caller. Index 0 is the placeholder slot.
    ''' </summary>
    Public Function GetSkillName(ByVal intIndex As Short) As String
        Return SkillNames(intIndex)
    End Function

    Public Sub SetSkillValue(ByVal intIndex As Short, ByVal intValue As Short)
        SkillValues(intIndex) = intValue
    End Sub

    Public Function GetSkillValue(ByVal intIndex As Short) As Short
        Return SkillValues(intIndex)
    End Function

    Public Sub SetSkillEnabled(ByVal intIndex As Short, ByVal intValue As Short)
        SkillEnabled(intIndex) = intValue
    End Sub

    Public Function GetSkillEnabled(ByVal intIndex As Short) As Short
        Return SkillEnabled(intIndex)
    End Function

    Public Function GetSkillLocation(ByVal intIndex As Short) As Integer
        Return SkillLocations(intIndex)
    End Function

    Public Function GetSkillLength(ByVal intIndex As Short) As Short
        Return SkillLengths(intIndex)
    End Function

    ''' <summary>
    ''' Appends one skill to the end of all five parallel arrays. LoadChar passes the record address
    ''' and path length so later code can find the record in the file without parsing it again.
    ''' </summary>
    Public Sub AddSkill(ByVal strName As String, ByVal bteValue As Byte, ByVal bteEnabled As Byte, ByVal lngLocation As Integer, ByVal intLength As Short)

        Try
            ' All five arrays grow by one before any is written, which keeps their upper bounds
            ' equal and puts the new skill at the same index in each.
            ReDim Preserve SkillNames(UBound(SkillNames) + 1)
            ReDim Preserve SkillValues(UBound(SkillValues) + 1)
            ReDim Preserve SkillEnabled(UBound(SkillEnabled) + 1)
            ReDim Preserve SkillLocations(UBound(SkillLocations) + 1)
            ReDim Preserve SkillLengths(UBound(SkillLengths) + 1)

            SkillNames(UBound(SkillNames)) = strName
            SkillValues(UBound(SkillValues)) = bteValue
            SkillEnabled(UBound(SkillEnabled)) = bteEnabled
            SkillLocations(UBound(SkillLocations)) = lngLocation
            SkillLengths(UBound(SkillLengths)) = intLength

        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to add skill to skill collection.", "(Character Add Skill Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Computes an experience figure for a level from a closed formula, with the level shifted down
    ''' by one. Level 1 makes every growth term 0 and returns 65. Level 2 gives Math.Round(0.27 + 65
    ''' * 2^3.25 = 618.66) = 619, plus 156 / 65 = 2.4, and the Double 621.4 converts to the Integer
    ''' 621. On an exception the error is reported and the function returns 0.
    ''' </summary>
    Public Function GetExperience(ByVal intLevel As Short) As Integer

        Try
            intLevel = intLevel - 1

            Return Math.Round((1.2 ^ intLevel) * ((1 + (intLevel / 0.8)) * (0.1 * intLevel)) + 65 * (intLevel + 1) ^ 3.25) + 156 * (intLevel / 65)

        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to get experience at given level.", "(Character Get Experience Error)", Nothing)
        End Try

    End Function

    ''' <summary>
    ''' Fills RebirthLocation and RebirthID with 149 entries, then rebuilds the starting-location
    ''' combo. LoadChar calls this only after setting IT, which matters because IT decides how many
    ''' entries reach the combo.
    ''' </summary>
    Public Sub InitializeRebirths()
        Dim intNormal As Integer
        Dim intIT As Integer

        Try
            'Rebirths
            'Base There Came an Echo
            RebirthLocation(0) = ""
            RebirthID(0) = ""

            RebirthLocation(1) = "Village of Helos"
            ' Each identifier is 16 decimal byte values separated by colons, matching the text
            ' LoadChar builds from the 16 bytes at each starting point location.
            RebirthID(1) = "17:199:172:201:149:106:16:188:149:65:110:251:86:184:239:81"

            RebirthLocation(2) = "Laconia Woods"
            RebirthID(2) = "13:34:19:136:55:120:201:142:228:68:240:132:43:28:74:167"

            RebirthLocation(3) = "Laconia Hills"
            RebirthID(3) = "245:234:78:224:177:250:11:160:32:67:218:8:187:67:238:130"

            RebirthLocation(4) = "Spartan Road"
            RebirthID(4) = "47:178:160:231:111:91:143:164:250:75:182:138:132:90:252:225"

            RebirthLocation(5) = "Spartan War-Camp"
            RebirthID(5) = "51:56:183:188:192:159:92:170:110:70:0:180:102:220:116:185"

            RebirthLocation(6) = "Spartan Highlands"
            RebirthID(6) = "32:224:50:248:102:229:48:178:133:74:113:59:70:40:205:79"

            RebirthLocation(7) = "Spartan Woods"
            RebirthID(7) = "14:192:86:138:156:188:251:158:181:76:21:64:242:162:214:131"

            RebirthLocation(8) = "Village of Tegea"
            RebirthID(8) = "210:113:86:32:42:186:187:168:101:65:67:36:231:255:128:174"

            RebirthLocation(9) = "Megara Bluff"
            RebirthID(9) = "179:193:151:127:107:131:190:162:184:65:241:55:117:245:176:42"

            RebirthLocation(10) = "City of Megara"
            RebirthID(10) = "237:185:115:59:54:117:228:186:150:70:248:133:3:130:107:65"

            RebirthLocation(11) = "Megara Outskirts"
            RebirthID(11) = "166:99:176:138:182:134:189:149:155:73:210:149:180:194:13:176"

            RebirthLocation(12) = "Boetia"
            RebirthID(12) = "126:227:102:66:239:90:238:164:138:72:14:214:108:7:48:107"

            RebirthLocation(13) = "Village of Ambrossos"
            RebirthID(13) = "198:114:141:191:184:46:3:146:251:70:234:111:177:5:107:72"

            RebirthLocation(14) = "Helicos Pass"
            RebirthID(14) = "13:183:229:58:14:139:208:186:108:65:204:176:242:125:20:119"

            RebirthLocation(15) = "Phocian Swamps"
            RebirthID(15) = "122:164:149:104:231:56:47:132:88:78:198:170:71:175:198:253"

            RebirthLocation(16) = "Crisaeos Falls"
            RebirthID(16) = "185:7:69:122:186:86:130:142:213:72:33:245:14:183:183:190"

            RebirthLocation(17) = "City of Delphi"
            RebirthID(17) = "233:31:158:201:136:210:217:176:53:69:108:221:18:26:198:76"

            RebirthLocation(18) = "Parnassus Caves"
            RebirthID(18) = "48:39:37:74:212:246:24:183:133:71:133:28:218:24:192:197"

            RebirthLocation(19) = "Parnassus Hinterlands"
            RebirthID(19) = "60:66:227:67:189:131:133:175:189:78:62:45:231:203:100:130"

            RebirthLocation(20) = "Parnassus Hinterlands (2)"
            RebirthID(20) = "41:230:239:171:206:227:139:181:105:69:254:27:175:229:128:93"

            RebirthLocation(21) = "Lower War-Camp"
            RebirthID(21) = "211:1:33:225:120:239:25:154:5:77:152:18:45:5:23:22"

            RebirthLocation(22) = "Upper War-Camp"
            RebirthID(22) = "240:86:11:0:131:37:227:184:174:77:55:236:48:220:80:173"

            RebirthLocation(23) = "Pythian Caves"
            RebirthID(23) = "171:111:194:140:198:97:237:165:151:77:239:118:243:113:141:221"

            RebirthLocation(24) = "Athenian Passage"
            RebirthID(24) = "187:35:189:120:119:175:126:134:218:70:29:207:151:174:84:129"

            RebirthLocation(25) = "Kephisos Valley"
            RebirthID(25) = "113:29:190:205:51:215:78:160:141:64:228:66:24:75:164:125"

            RebirthLocation(26) = "Athenian Battleground"
            RebirthID(26) = "77:202:2:80:2:44:69:139:201:72:203:142:216:20:149:92"

            RebirthLocation(27) = "City of Athens"
            RebirthID(27) = "58:209:130:249:192:209:19:189:166:76:7:168:6:173:205:227"

            RebirthLocation(28) = "Athens Catacombs ~ Level 1"
            RebirthID(28) = "170:189:163:143:127:79:117:161:115:79:242:17:69:209:8:18"

            RebirthLocation(29) = "Athens Catacombs ~ Level 3"
            RebirthID(29) = "157:229:249:117:87:213:169:155:135:74:21:124:185:131:108:158"

            RebirthLocation(30) = "Athens Docks"
            RebirthID(30) = "47:146:85:55:205:48:111:166:213:65:110:141:68:248:175:255"

            RebirthLocation(31) = "Herakleion Highlands"
            RebirthID(31) = "184:218:100:43:88:109:69:148:1:74:25:126:188:146:118:27"

            RebirthLocation(32) = "Omphalion"
            RebirthID(32) = "29:51:2:109:241:22:67:132:107:72:214:18:96:5:139:17"

            RebirthLocation(33) = "Kairatos Bluff"
            RebirthID(33) = "52:3:255:223:83:27:14:156:110:67:6:92:76:152:246:166"

            RebirthLocation(34) = "Kairatos Bluff (2)"
            RebirthID(34) = "246:166:170:183:97:148:147:153:229:75:175:28:99:155:75:235"

            RebirthLocation(35) = "Minoan Labyrinth"
            RebirthID(35) = "219:188:26:237:100:11:206:182:198:65:174:120:210:103:108:121"

            RebirthLocation(36) = "Minoan Labyrinth (2)"
            RebirthID(36) = "106:229:199:9:12:118:73:145:140:65:24:18:207:113:95:215"

            RebirthLocation(37) = "Minoan Labyrinth (3)"
            RebirthID(37) = "205:248:115:189:227:96:125:182:214:72:171:66:30:243:45:233"

            RebirthLocation(38) = "Minoan Labyrinth (4)"
            RebirthID(38) = "77:56:95:91:71:5:48:159:27:78:180:190:123:90:130:108"

            RebirthLocation(39) = "Minoan Labyrinth (5)"
            RebirthID(39) = "69:121:138:153:181:78:212:134:112:74:205:99:180:202:14:86"

            RebirthLocation(40) = "Knossos Landing"
            RebirthID(40) = "27:136:51:124:63:172:33:189:233:70:214:237:189:156:130:149"

            RebirthLocation(41) = "City of Rhakotis"
            RebirthID(41) = "183:42:224:146:122:213:100:166:213:78:86:71:107:100:193:94"

            RebirthLocation(42) = "Rhakotis Slums"
            RebirthID(42) = "26:101:13:167:2:164:251:144:175:64:245:108:142:66:0:35"

            RebirthLocation(43) = "Library Archives"
            RebirthID(43) = "136:112:140:40:178:133:250:162:161:65:118:88:93:32:43:64"

            RebirthLocation(44) = "Hathor Basin"
            RebirthID(44) = "80:147:19:205:86:211:43:164:192:71:77:157:175:153:92:226"

            RebirthLocation(45) = "Nile Floodplain"
            RebirthID(45) = "52:103:124:112:71:39:251:140:69:64:140:49:65:185:175:98"

            RebirthLocation(46) = "Village of Sais"
            RebirthID(46) = "182:227:20:12:102:33:217:130:22:70:120:113:121:228:21:137"

            RebirthLocation(47) = "Memphis Outskirts"
            RebirthID(47) = "20:105:251:212:217:177:251:165:66:67:30:210:69:71:9:11"

            RebirthLocation(48) = "City of Memphis"
            RebirthID(48) = "166:58:47:58:173:175:129:145:115:74:94:42:140:123:115:242"

            RebirthLocation(49) = "Outer Giza"
            RebirthID(49) = "122:52:69:53:85:171:85:129:25:67:235:53:170:54:207:147"

            RebirthLocation(50) = "Giza Plateau"
            RebirthID(50) = "169:115:19:72:100:78:154:148:120:68:164:246:46:187:105:137"

            RebirthLocation(51) = "The Great Sphinx"
            RebirthID(51) = "108:158:69:80:68:44:93:188:18:64:28:125:150:250:27:231"

            RebirthLocation(52) = "The Great Sphinx (2)"
            RebirthID(52) = "28:233:22:39:224:110:105:183:154:70:157:131:152:0:11:48"

            RebirthLocation(53) = "Fayum Passage"
            RebirthID(53) = "40:168:126:131:158:121:203:166:23:66:53:175:214:214:64:233"

            RebirthLocation(54) = "Fayum Oasis"
            RebirthID(54) = "156:208:56:97:247:206:167:173:13:79:78:58:46:42:112:38"

            RebirthLocation(55) = "Canyon of Isis"
            RebirthID(55) = "114:254:241:127:166:16:48:188:49:72:121:101:48:52:4:167"

            RebirthLocation(56) = "Desert Waste"
            RebirthID(56) = "190:141:15:23:50:83:181:159:194:75:133:52:245:216:169:208"

            RebirthLocation(57) = "Artisans' Quarter"
            RebirthID(57) = "128:13:90:242:194:107:32:153:252:69:39:248:107:201:127:136"

            RebirthLocation(58) = "Dahshur"
            RebirthID(58) = "78:97:203:253:213:148:88:185:154:74:117:235:83:138:203:58"

            RebirthLocation(59) = "Thebes Outskirts"
            RebirthID(59) = "57:86:44:171:46:243:181:165:123:68:65:3:252:64:254:168"

            RebirthLocation(60) = "Temple of Seti"
            RebirthID(60) = "236:166:80:40:212:81:114:189:239:68:133:165:31:189:187:139"

            RebirthLocation(61) = "Highland Pass"
            RebirthID(61) = "198:70:162:75:157:91:196:141:71:69:63:166:175:162:141:6"

            RebirthLocation(62) = "Place of Truth"
            RebirthID(62) = "231:40:91:22:135:233:42:190:206:68:11:173:68:44:33:67"

            RebirthLocation(63) = "Valley of the Kings"
            RebirthID(63) = "12:160:253:181:44:156:120:129:157:71:70:118:136:175:204:39"

            RebirthLocation(64) = "Hatshepsut Path"
            RebirthID(64) = "56:25:66:203:77:46:55:171:66:68:210:102:176:156:200:89"

            RebirthLocation(65) = "Temple of Hatshepsut"
            RebirthID(65) = "226:100:109:26:245:79:81:191:237:65:110:174:5:125:198:102"

            RebirthLocation(66) = "Gardens of Babylon"
            RebirthID(66) = "72:127:88:30:137:178:130:174:133:71:255:1:190:200:148:246"

            RebirthLocation(67) = "Gardens of Babylon (2)"
            RebirthID(67) = "139:6:63:96:18:36:20:144:37:69:140:106:254:22:241:75"

            RebirthLocation(68) = "Gardens of Babylon (3)"
            RebirthID(68) = "105:112:112:82:119:188:157:131:6:68:125:210:190:53:234:158"

            RebirthLocation(69) = "Temple of Marduk ~ Level 1"
            RebirthID(69) = "183:120:233:83:117:6:95:138:234:78:38:146:236:46:225:93"

            RebirthLocation(70) = "Temple of Marduk ~ Level 2"
            RebirthID(70) = "43:114:169:2:220:37:213:188:218:67:143:19:248:248:245:163"

            RebirthLocation(71) = "Temple of Marduk ~ Level 3"
            RebirthID(71) = "0:121:207:25:1:24:253:181:133:70:244:215:242:151:15:132"

            RebirthLocation(72) = "Babylon Outskirts"
            RebirthID(72) = "151:149:112:28:103:80:80:141:198:64:66:182:123:97:124:28"

            RebirthLocation(73) = "Parthian Highlands"
            RebirthID(73) = "199:230:88:104:167:190:193:141:128:75:202:199:141:180:107:89"

            RebirthLocation(74) = "The Silk Road"
            RebirthID(74) = "28:217:231:128:167:133:252:142:162:77:242:128:209:240:114:239"

            RebirthLocation(75) = "Bactrian Woods"
            RebirthID(75) = "135:53:13:125:61:237:190:139:36:75:9:98:11:71:85:113"

            RebirthLocation(76) = "Natu La Pass"
            RebirthID(76) = "224:194:248:86:217:127:81:141:246:74:239:216:152:244:26:160"

            RebirthLocation(77) = "Natu La Ridge"
            RebirthID(77) = "49:118:227:138:206:185:17:143:53:70:89:202:100:142:11:36"

            RebirthLocation(78) = "Amdo Region"
            RebirthID(78) = "174:126:10:104:180:248:243:161:97:70:138:230:22:65:220:64"

            RebirthLocation(79) = "Chumbi Valley"
            RebirthID(79) = "153:100:192:157:156:222:62:153:106:78:120:61:163:42:98:185"

            RebirthLocation(80) = "Tsongmo Ice Caverns"
            RebirthID(80) = "117:65:50:172:49:95:25:169:176:77:138:224:242:52:13:217"

            RebirthLocation(81) = "Khantai Mountains"
            RebirthID(81) = "142:85:108:212:125:60:30:151:170:78:36:175:109:199:147:211"

            RebirthLocation(82) = "Outer Mongolia"
            RebirthID(82) = "202:196:4:183:253:86:107:181:247:78:30:162:213:82:28:30"

            RebirthLocation(83) = "Mongolian Plateau"
            RebirthID(83) = "220:215:12:95:125:7:194:169:195:78:145:193:182:34:182:91"

            RebirthLocation(84) = "The Great Wall"
            RebirthID(84) = "39:203:49:12:73:64:141:178:218:64:193:18:95:126:121:138"

            RebirthLocation(85) = "The Great Wall (2)"
            RebirthID(85) = "238:150:29:158:90:242:76:189:26:76:195:237:232:72:206:34"

            RebirthLocation(86) = "Village of Zhidan"
            RebirthID(86) = "101:50:16:164:126:65:96:142:8:69:7:0:20:252:247:218"

            RebirthLocation(87) = "Jingyang Woods"
            RebirthID(87) = "144:241:122:168:127:35:26:190:19:70:144:234:212:232:180:96"

            RebirthLocation(88) = "Shaanxi Fields"
            RebirthID(88) = "74:237:30:109:226:186:226:190:48:77:174:214:112:52:225:38"

            RebirthLocation(89) = "City of Chang'an"
            RebirthID(89) = "20:119:49:216:0:225:2:186:254:79:226:244:35:124:15:239"

            RebirthLocation(90) = "Chang'an Farmland"
            RebirthID(90) = "132:81:14:245:173:72:230:165:155:66:246:46:214:39:120:224"

            RebirthLocation(91) = "Village of Binxan"
            RebirthID(91) = "129:170:197:249:142:45:239:188:50:66:131:205:90:248:155:197"

            RebirthLocation(92) = "Jinghe River Valley"
            RebirthID(92) = "244:213:254:133:237:94:140:180:166:64:12:110:38:129:96:119"

            RebirthLocation(93) = "Qiyun Ascent"
            RebirthID(93) = "91:116:49:121:244:76:39:140:139:75:98:155:34:196:219:220"

            RebirthLocation(94) = "The Jade Palace"
            RebirthID(94) = "36:34:155:59:117:111:39:132:18:77:179:246:78:207:38:44"

            RebirthLocation(95) = "Jinghe Wetlands"
            RebirthID(95) = "233:223:57:251:235:103:251:184:122:64:82:101:50:110:197:246"

            RebirthLocation(96) = "Chang'an Farmland (2)"
            RebirthID(96) = "210:46:3:125:22:47:68:164:23:72:178:43:96:18:189:181"

            RebirthLocation(97) = "Forest of the Ancients"
            RebirthID(97) = "230:82:158:123:120:126:119:146:187:75:107:133:25:138:78:101"

            RebirthLocation(98) = "Forest of the Ancients (2)"
            RebirthID(98) = "205:113:68:146:174:52:127:145:178:75:204:157:118:106:98:169"

            RebirthLocation(99) = "Wusao Caverns"
            RebirthID(99) = "161:129:178:8:170:179:210:164:78:77:103:44:104:94:0:8"

            RebirthLocation(100) = "The Obsidian Halls"
            RebirthID(100) = "238:202:46:74:101:47:19:160:8:76:139:212:121:139:148:71"

            RebirthLocation(101) = "Lower Olympus"
            RebirthID(101) = "175:92:37:117:210:25:210:170:87:65:76:73:206:61:161:121"

            RebirthLocation(102) = "Temple of Apollo"
            RebirthID(102) = "74:180:213:217:240:150:211:173:2:75:231:206:63:5:187:104"

            RebirthLocation(103) = "City of Rhodes"
            RebirthID(103) = "35:26:103:88:212:218:97:191:23:78:179:82:249:68:220:89"

            RebirthLocation(104) = "Ixian Woods"
            RebirthID(104) = "33:22:134:5:232:150:77:146:99:67:143:134:181:94:140:133"

            RebirthLocation(105) = "Medea's Grove"
            RebirthID(105) = "45:189:132:20:59:244:109:187:82:64:95:1:118:209:143:3"

            RebirthLocation(106) = "Ampelian Caves"
            RebirthID(106) = "150:2:84:17:59:242:109:142:80:74:79:164:10:70:187:151"

            RebirthLocation(107) = "Soronis"
            RebirthID(107) = "126:28:89:13:250:103:36:139:172:71:151:193:148:185:75:66"

            RebirthLocation(108) = "Soronis (2)"
            RebirthID(108) = "156:197:20:177:6:11:23:145:232:69:147:23:193:122:65:244"

            RebirthLocation(109) = "Tsakonian Ruins"
            RebirthID(109) = "159:120:139:112:246:34:62:189:4:76:222:81:69:242:5:70"

            RebirthLocation(110) = "Tsakonian Ruins (2)"
            RebirthID(110) = "99:214:184:255:73:122:127:176:137:66:20:127:64:126:148:159"

            RebirthLocation(111) = "Epirus ~ Refugee Camp"
            RebirthID(111) = "246:69:209:95:247:82:108:190:70:72:107:101:175:107:77:1"

            RebirthLocation(112) = "City of Paseron"
            RebirthID(112) = "71:28:56:250:186:203:241:153:124:78:151:156:155:215:1:98"

            RebirthLocation(113) = "City of Paseron (2)"
            RebirthID(113) = "66:69:45:52:122:209:109:169:162:72:98:28:120:65:99:208"

            RebirthLocation(114) = "Paseron Outskirts"
            RebirthID(114) = "237:211:111:124:75:160:13:143:190:74:99:231:209:236:253:43"

            RebirthLocation(115) = "Hades ~ Dark Grove"
            RebirthID(115) = "126:200:14:235:231:1:197:167:125:73:162:135:102:195:92:75"

            RebirthLocation(116) = "The River Styx"
            RebirthID(116) = "244:245:218:98:146:110:192:151:70:71:244:38:128:148:232:7"

            RebirthLocation(117) = "The River Styx (2)"
            RebirthID(117) = "4:182:59:176:80:171:210:171:98:64:139:179:174:57:24:179"

            RebirthLocation(118) = "New Road"
            RebirthID(118) = "111:202:113:130:186:16:226:156:66:78:201:234:150:103:133:74"

            RebirthLocation(119) = "Stygian Marsh"
            RebirthID(119) = "177:75:115:124:240:4:72:184:200:73:196:111:65:41:93:86"

            RebirthLocation(120) = "Stygian Marsh (2)"
            RebirthID(120) = "78:51:9:228:168:44:121:153:254:66:183:31:139:11:177:31"

            RebirthLocation(121) = "City of Lost Souls"
            RebirthID(121) = "88:166:125:239:95:22:194:179:196:68:164:239:180:111:216:32"

            RebirthLocation(122) = "Upper City of Lost Souls"
            RebirthID(122) = "196:163:150:145:253:50:230:133:37:64:94:171:225:31:225:12"

            RebirthLocation(123) = "Upper City of Lost Souls (2)"
            RebirthID(123) = "5:81:154:37:194:98:191:174:174:64:79:93:98:98:84:85"

            RebirthLocation(124) = "Upper City of Lost Souls (3)"
            RebirthID(124) = "71:5:220:64:165:64:160:158:182:67:51:51:103:77:209:14"

            RebirthLocation(125) = "The Plains of Judgment"
            RebirthID(125) = "142:11:49:252:72:175:66:138:254:77:162:190:176:214:62:68"

            RebirthLocation(126) = "The Salt Flats"
            RebirthID(126) = "157:30:16:120:185:245:53:186:134:74:15:124:117:216:125:116"

            RebirthLocation(127) = "Prisoner's Camp"
            RebirthID(127) = "2:34:216:216:102:30:238:191:76:69:154:232:139:207:181:223"

            RebirthLocation(128) = "Upper Daemon Camp"
            RebirthID(128) = "94:201:71:44:234:46:46:132:107:65:5:217:3:165:154:183"

            RebirthLocation(129) = "Erebus"
            RebirthID(129) = "231:114:253:61:122:40:50:191:58:79:138:247:139:124:155:66"

            RebirthLocation(130) = "The Far Plains"
            RebirthID(130) = "190:241:142:47:36:225:234:185:105:75:125:175:98:7:77:250"

            RebirthLocation(131) = "The Dread Path"
            RebirthID(131) = "239:198:174:18:181:78:60:177:181:75:216:164:77:238:80:249"

            RebirthLocation(132) = "The Dread Path (2)"
            RebirthID(132) = "173:96:39:74:214:254:33:183:143:71:87:223:37:193:80:159"

            RebirthLocation(133) = "Tower of Judgment"
            RebirthID(133) = "195:5:124:208:130:250:163:171:99:79:34:6:138:174:232:171"

            RebirthLocation(134) = "Fourth Domain"
            RebirthID(134) = "162:103:61:100:198:64:36:135:55:76:201:188:43:240:111:68"

            RebirthLocation(135) = "Third Domain"
            RebirthID(135) = "170:115:73:200:16:228:252:157:27:79:157:39:158:125:201:184"

            RebirthLocation(136) = "Second Domain"
            RebirthID(136) = "14:54:205:13:241:135:76:160:27:76:250:31:193:36:209:129"

            RebirthLocation(137) = "First Domain"
            RebirthID(137) = "66:242:8:195:194:11:43:166:49:74:49:209:254:75:232:136"

            RebirthLocation(138) = "Aetolian Polis"
            RebirthID(138) = "94:20:43:91:240:205:195:135:85:72:241:140:137:160:47:119"

            RebirthLocation(139) = "Delian Meadows"
            RebirthID(139) = "172:255:114:37:140:54:208:135:6:71:126:96:58:205:108:69"

            RebirthLocation(140) = "Elysian Acropolis"
            RebirthID(140) = "10:0:2:206:220:238:191:137:106:79:151:210:168:178:194:111"

            RebirthLocation(141) = "Academy of Sophocles"
            RebirthID(141) = "72:182:204:3:17:108:192:144:228:67:103:2:127:5:110:102"

            RebirthLocation(142) = "Fields of the Diadochi"
            RebirthID(142) = "141:156:99:91:136:179:158:181:202:69:68:250:107:95:112:216"

            RebirthLocation(143) = "Eronian Highlands"
            RebirthID(143) = "169:52:128:250:224:168:158:175:230:69:247:165:242:214:134:153"

            RebirthLocation(144) = "Argolis"
            RebirthID(144) = "152:237:170:232:170:84:81:149:213:65:2:58:110:26:48:112"

            RebirthLocation(145) = "The Dark Processional"
            RebirthID(145) = "96:240:246:239:69:95:170:176:117:78:179:221:87:15:77:135"

            RebirthLocation(146) = "The Aidonean Propylon"
            RebirthID(146) = "0:66:35:87:180:250:59:174:238:69:187:53:195:54:17:237"

            RebirthLocation(147) = "The Winding Descent"
            RebirthID(147) = "59:121:219:174:13:103:235:182:86:66:82:227:54:200:71:83"

            RebirthLocation(148) = "Prison of Souls"
            RebirthID(148) = "45:44:33:167:170:151:245:180:46:72:133:239:65:151:140:226"


            'Reset the listbox
            frmMain.cboStartingLocation.Items.Clear()

            ' Entries 0 to 101 are added in array order, so a combo index equals the array index
            ' and can be passed straight to GetRebirthID.
            For intNormal = 0 To 101
                frmMain.cboStartingLocation.Items.Add(RebirthLocation(intNormal))
            Next

            ' Entries 102 to 148 are appended only when IT is True. This keeps the index match and
            ' leaves those entries out of the list for header version 1 files.
            If IT = True Then
                For intIT = 102 To 148
                    frmMain.cboStartingLocation.Items.Add(RebirthLocation(intIT))
                Next
            End If

        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Error occurred while initializing rebirth fountains.", "(Initialize Rebirths Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the identifier text for a RebirthLocation index, normally the selected combo index.
    ''' Valid indexes are 0 to 148.
    ''' </summary>
    Public Function GetRebirthID(ByVal intID As Short) As String
        Return RebirthID(intID)
    End Function

    ''' <summary>
    ''' Scans RebirthID in order and returns the location name of the first entry equal to the
    ''' starting point text for the given difficulty. It returns an empty string when nothing
    ''' matches, and also after reporting an error for a difficulty outside 0 to 2.
    ''' </summary>
    Public Function GetStartingLocationName(ByVal intDifficulty As Short) As String

        Dim intRebirthID As Short

        Try
            For intRebirthID = 0 To RebirthID.Length - 1
                If RebirthID(intRebirthID) = StartingPoints(intDifficulty) Then
                    Return RebirthLocation(intRebirthID)
                End If
            Next

        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to get name of starting location.", "(Character Get Starting Location Name Error)", Nothing)
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' These lookups map difficulty 0, 1 and 2 to the Normal, Epic and Legendary field and return
    ''' -1 for any other value, so callers can treat -1 as an invalid difficulty.
    ''' </summary>
    Public Function GetLocStartingPoints(ByVal intDifficulty As Short) As Integer

        Select Case intDifficulty
            Case Is = 0
                Return locStartingPointNormal
            Case Is = 1
                Return locStartingPointEpic
            Case Is = 2
                Return locStartingPointLegendary
            Case Else
                Return -1
        End Select

    End Function

    ''' <summary>
    ''' Returns the waypoint block position LoadChar computed for a difficulty. LoadChar reads that
    ''' difficulty's waypoint text starting 8 bytes past this position.
    ''' </summary>
    Public Function GetLocWaypoints(ByVal intDifficulty As Short) As Integer

        Select Case intDifficulty
            Case Is = 0
                Return locWaypointsNormal
            Case Is = 1
                Return locWaypointsEpic
            Case Is = 2
                Return locWaypointsLegendary
            Case Else
                Return -1
        End Select

    End Function

    ''' <summary>
    ''' Returns the waypoint count for a difficulty. LoadChar uses it together with GetLocWaypoints
    ''' to bound the bytes read as waypoint text.
    ''' </summary>
    Public Function GetNumWaypoints(ByVal intDifficulty As Short) As Short

        Select Case intDifficulty
            Case Is = 0
                Return NumWaypointsNormal
            Case Is = 1
                Return NumWaypointsEpic
            Case Is = 2
                Return NumWaypointsLegendary
            Case Else
                Return -1
        End Select

    End Function

    ''' <summary>
    ''' Adds intValue to the count instead of replacing it, so SetWaypoint passes +1 or -1. A
    ''' difficulty outside 0 to 2 changes nothing.
    ''' </summary>
    Public Sub SetNumWaypoints(ByVal intDifficulty As Short, ByVal intValue As Short)

        Select Case intDifficulty
            Case Is = 0
                NumWaypointsNormal = NumWaypointsNormal + intValue
            Case Is = 1
                NumWaypointsEpic = NumWaypointsEpic + intValue
            Case Is = 2
                NumWaypointsLegendary = NumWaypointsLegendary + intValue
        End Select

    End Sub

    ''' <summary>
    ''' Zeroes only the three counters. The Waypoints flags and OrigNumWaypointsLegendary stay as
    ''' they are.
    ''' </summary>
    Public Sub ResetNumWaypoints()
        NumWaypointsNormal = 0
        NumWaypointsEpic = 0
        NumWaypointsLegendary = 0
    End Sub

    ''' <summary>
    ''' Changes the count first and then stores the flag, with any nonzero intValue counting as set.
    ''' The count moves by one on every call whatever the current flag is, so it tracks the number
    ''' of set flags only when the new value differs from the current one.
    ''' </summary>
    Public Sub SetWaypoint(ByVal intDifficulty As Short, ByVal intCity As Short, ByVal intValue As Short)

        Try
            If intValue = 0 Then
                SetNumWaypoints(intDifficulty, -1)
            Else
                SetNumWaypoints(intDifficulty, 1)
            End If

            Waypoints(intDifficulty, intCity) = intValue

        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to set waypoint." & vbNewLine & vbNewLine & "Difficulty: " & CInt(intDifficulty) & vbNewLine & "City: " & CInt(intCity) & vbNewLine & "Value: " & CInt(intValue), "(Character Set Waypoint Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Reads a flag with no range check, so the difficulty must be 0 to 2 and the city 0 to 29.
    ''' </summary>
    Public Function GetWaypoint(ByVal intDifficulty As Short, ByVal intCity As Short) As Boolean
        Return Waypoints(intDifficulty, intCity)
    End Function

    ''' <summary>
    ''' Sets the flags for one difficulty by searching the waypoint text from LoadChar for each
    ''' city's name, kept in the Tag of the matching frmMain.colCity entry. It writes the flags
    ''' directly rather than through SetWaypoint, so the counters keep the values read from the
    ''' file.
    ''' </summary>
    Public Sub LoadWaypoints(ByVal intDifficulty As Short, ByVal strWaypoints As String)

        Dim intEndLoop As Short
        Dim intCity As Short
        Dim strCity As String
        Dim bteChar As Object
        Dim Element As Object

        Try
            ' colCity is addressed with city + 1, so cities 22 to 29 are entries 23 to 30. Those
            ' entries are enabled and unchecked here, and are searched below only when IT is True.
            If IT = True Then  'Exists Only For TQIT
                intEndLoop = 29
                For intCity = 22 To 29
                    frmMain.colCity(intCity + 1).Enabled = True
                    frmMain.colCity(intCity + 1).Checked = False
                Next

                frmMain.chkCheckAllHades.Visible = True
                frmMain.lblHades.Enabled = True
            Else
                intEndLoop = 21

                For intCity = 22 To 29
                    frmMain.colCity(intCity + 1).Enabled = False
                    frmMain.colCity(intCity + 1).Checked = False
                    ' When IT is False, the flags for cities 22 to 29 are cleared for all three
                    ' difficulties, not just the one being loaded, and the loop below stops at
                    ' city 21.
                    Waypoints(0, intCity) = 0
                    Waypoints(1, intCity) = 0
                    Waypoints(2, intCity) = 0
                Next

                frmMain.chkCheckAllHades.Visible = False
                frmMain.lblHades.Enabled = False

            End If
        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to enable/disable waypoints.", "(Load Waypoints Error)", Nothing)
        End Try


        Try
            ' Each city's Tag holds decimal character codes separated by colons, which are turned
            ' into text. A code of 0 becomes a space, matching the way LoadChar replaces zero
            ' bytes in the waypoint text.
            For intCity = 0 To intEndLoop
                strCity = ""
                If InStr(frmMain.colCity(intCity + 1).Tag, ":") <> 0 Then
                    Element = Split(frmMain.colCity(intCity + 1).Tag, ":")
                    For Each bteChar In Element
                        If bteChar = 0 Then
                            strCity = strCity & " "
                        Else
                            strCity = strCity & Chr(CInt(bteChar))
                        End If
                    Next
                Else
                    ' A Tag without a colon is replaced by a fixed literal, so that city is marked
                    ' only if that literal happens to occur in the waypoint text.
                    strCity = "BLA"
                End If

                ' The match is a substring search over the whole difficulty's text, so a city name
                ' that is part of a longer stored name also counts as found.
                If InStr(strWaypoints, strCity) <> 0 Then
                    Waypoints(intDifficulty, intCity) = True
                Else
                    Waypoints(intDifficulty, intCity) = False
                End If
            Next
        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to load waypoints.", "(Load Waypoints Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' These three build companion paths by replacing "player.chr" in File with another file name
    ''' and passing the result to CleanStr. Replace here is case sensitive, so File must contain the
    ''' name in exactly that case for it to change.
    ''' </summary>
    Public Function GetTempFile() As String
        Return CleanStr(Replace(File, "player.chr", "player.tmp"))
    End Function

    Public Function GetCaravanFile1() As String
        Return CleanStr(Replace(File, "player.chr", "winsys.dxb"))
    End Function

    Public Function GetCaravanFile2() As String
        Return CleanStr(Replace(File, "player.chr", "winsys.dxg"))
    End Function

    ''' <summary>
    ''' Makes copies of the save before a change. It takes a one-time ORIG copy of the file and a
    ''' tagged copy that is replaced on each call, plus one-time ORIG copies of the map folder and
    ''' the Backup folder. It then moves the Backup folder to the name in strDefilerFolder. It
    ''' assumes File ends with player.chr, because it cuts fixed lengths from the end of the path.
    ''' </summary>
    Public Sub BackupCharacter(ByVal strTag As String)

        Dim strOriginalFolder As String
        Dim strDefilerFolder As String

        Try
            strDefilerFolder = "Backup-Renamed by Defiler"
            strOriginalFolder = "ORIG"

            ' Left(File, Len(File) - 3) drops "chr" and keeps the dot, so ...\player.chr gives
            ' ...\player.ORIG. That copy is made only when it is absent, so it stays the first
            ' copy ever taken.
            If Exists(Left(File, Len(File) - 3) & strOriginalFolder) = False Then
                FileCopy(File, Left(File, Len(File) - 3) & strOriginalFolder)
            End If

            ' The tagged copy is deleted and taken again. For example,
            ' BackupCharacter("classrepairbak") leaves ...\player.classrepairbak holding the file
            ' as it was right before the latest call.
            If Exists(Left(File, Len(File) - 3) & strTag) = True Then
                My.Computer.FileSystem.DeleteFile(Left(File, Len(File) - 3) & strTag)
            End If

            FileCopy(File, Left(File, Len(File) - 3) & strTag)

            ' Removes the player.tmp file named by GetTempFile, if present.
            If Exists(GetTempFile()) = True Then Kill(GetTempFile())


            ' Left(File, Len(File) - Len("player.chr")) is the folder path with its trailing
            ' backslash. The map folder is copied to a -ORIG folder only when the map folder
            ' exists and no such copy was made before.
            If Exists(Left(File, Len(File) - Len("player.chr")) & "\Levels_World_World01.map-" & strOriginalFolder) = False And Exists(Left(File, Len(File) - Len("player.chr")) & "\Levels_World_World01.map") = True Then
                'Make a map file backup with ORIG Tag
                My.Computer.FileSystem.CopyDirectory(Left(File, Len(File) - Len("player.chr")) & "\Levels_World_World01.map", Left(File, Len(File) - Len("player.chr")) & "\Levels_World_World01.map-" & strOriginalFolder)
            End If


            ' The Backup folder likewise gets a one-time Backup-ORIG copy before it is moved
            ' below.
            If Exists(Left(File, Len(File) - Len("player.chr")) & "\Backup-" & strOriginalFolder) = False And Exists(Left(File, Len(File) - Len("player.chr")) & "\Backup") = True Then
                My.Computer.FileSystem.CopyDirectory(Left(File, Len(File) - Len("player.chr")) & "\Backup", Left(File, Len(File) - Len("player.chr")) & "\Backup-" & strOriginalFolder)
            End If


            'If the file exists and the folder from earlier defiler versions exists, delete the one that exists
            If Exists(Left(File, Len(File) - Len("player.chr")) & "\" & strDefilerFolder) = True And Exists(Left(File, Len(File) - Len("player.chr")) & "\Backup") = True Then
                My.Computer.FileSystem.DeleteDirectory(Left(File, Len(File) - Len("player.chr")) & "\" & strDefilerFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

            ' After this move no folder named Backup remains, so on later calls the Backup steps
            ' above find nothing to act on until such a folder appears again.
            If Exists(Left(File, Len(File) - Len("player.chr")) & "\Backup") = True Then
                My.Computer.FileSystem.MoveDirectory(Left(File, Len(File) - Len("player.chr")) & "\Backup", Left(File, Len(File) - Len("player.chr")) & "\" & strDefilerFolder)
            End If

        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to backup character", "(Feature-Specific Backup Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the file path stored in winsys.dxb and winsys.dxg and rewrites it when it differs from
    ''' the folder being processed. It then makes the 32-bit value at position 1 equal what
    ''' CreateCaravanCheck returns. The function name is the result: 3 when the folder or both files
    ''' are missing, 1 when a path was rewritten, 2 when only that value was rewritten, and 0 when
    ''' nothing changed. strNewPath lets the written path differ from the folder read.
    ''' </summary>
    Public Function FixCaravanFiles(Optional ByVal strPath As String = "", Optional ByVal blnSpecialSlashes As Boolean = False, Optional ByVal strNewPath As String = "", Optional ByVal blnCreateBackup As Boolean = True) As Short

        Dim bteByte As Byte

        Dim intFile As Short
        Dim intFileTmp As Short

        Dim lngCharByPos As Integer

        Dim intLoop As Short

        Dim strCaravanFile As String
        Dim strTempString As String

        Dim intCaravanCheck As Integer
        Dim intReadCaravanCheck As Integer

        Dim bteSlashCount As Byte = 0

        Dim lngFinalFilePosition As Integer

        Dim btePathLength As Byte

        Dim strFinalString As String


        ' With no argument, the folder is taken from File by removing \player.chr, so File must
        ' already be set by a load.
        If strPath = "" Then strPath = Replace(File, "\player.chr", "")
        If strNewPath = "" Then strNewPath = strPath

        ' Either file alone is enough to continue, because the loop below skips whichever one is
        ' missing.
        If (Not Exists(strPath & "\winsys.dxb") And Not Exists(strPath & "\winsys.dxg")) Or Not Exists(strPath) Then
            Return 3
        End If

        ' FreeFile is called twice before either number is opened, so both calls return the same
        ' number and the + 1 gives the temporary file a different one.
        intFile = FreeFile()
        intFileTmp = FreeFile() + 1

        Try

            ' Pass 0 handles winsys.dxb and pass 1 handles winsys.dxg, with the same steps for
            ' each.
            For intLoop = 0 To 1

                'First set the character so that the winsys.dxb file is updated first
                If intLoop = 0 Then strCaravanFile = "\winsys.dxb" Else strCaravanFile = "\winsys.dxg"

                strFinalString = ""
                If Exists(strPath & strCaravanFile) Then

                    FileOpen(intFile, strPath & strCaravanFile, OpenMode.Binary)
                    ' Position 53 holds the byte length of the stored path, and the path text
                    ' starts at 57, so the loop reads exactly that many bytes. A length of 0 reads
                    ' nothing.
                    FileGet(intFile, btePathLength, 53)
                    'Read the line after the next byte
                    For lngFinalFilePosition = 57 To 56 + btePathLength
                        FileGet(intFile, bteByte, lngFinalFilePosition)
                        strFinalString = strFinalString & Chr(bteByte)
                    Next
                    FileClose(intFile)


                    ' Forward slashes become backslashes, then doubled backslashes are collapsed
                    ' once. A stored C:\/Old/Save/winsys.dxb becomes C:\\Old\Save\winsys.dxb and
                    ' then C:\Old\Save\winsys.dxb, which can be compared with strPath plus the
                    ' file name.
                    strFinalString = Replace(strFinalString, "/", "\")
                    strFinalString = Replace(strFinalString, "\\", "\")

                    'If the string is different than what it originally was, fix it
                    If LCase(strFinalString) <> LCase(strPath) & strCaravanFile Then
                        'Backup and fix
                        If blnCreateBackup = True Then
                            ' When blnCreateBackup is True, a fixbak copy replaces any earlier
                            ' one, so only the state before the latest rewrite is kept.
                            If Exists(strPath & strCaravanFile & "fixbak") = True Then Kill(strPath & strCaravanFile & "fixbak")
                            FileCopy(strPath & strCaravanFile, strPath & strCaravanFile & "fixbak")
                        End If

                        ' The new content is built in a tmp file beside the original, and the
                        ' original is replaced only after the whole tmp file has been written.
                        If Exists(strPath & strCaravanFile & "tmp") = True Then Kill(strPath & strCaravanFile & "tmp")

                        ' Both files stay open together: the original is read by position and the
                        ' tmp file is written in order, starting with the first 56 bytes copied
                        ' unchanged.
                        FileOpen(intFile, strPath & strCaravanFile, OpenMode.Binary)
                        FileOpen(intFileTmp, strPath & strCaravanFile & "tmp", OpenMode.Binary)
                        'Write the first 56 bytes
                        For lngFinalFilePosition = 1 To 56
                            FileGet(intFile, bteByte, lngFinalFilePosition)
                            FilePut(intFileTmp, bteByte)
                        Next


                        'Find the last backslash of the three including the brackslash before "winsys.dxb/g"
                        'Write that portion backwards, special forward slash at the first backslash position found
                        'In the folder path before "winsys.dxb/g" after the game installation directory
                        'Write that backwards to an empty tmp file and replace backwards back to original file

                        bteSlashCount = 0

                        strTempString = ""

                        Dim strNewFileString As String
                        strNewFileString = ""




                        ' bteByte temporarily holds how many backslashes, counted from the end,
                        ' become forward slashes. It is 6 normally, or 7 when blnSpecialSlashes
                        ' adds backslashes around SaveData\Sys.
                        If blnSpecialSlashes = False Then
                            bteByte = 6
                            strNewFileString = strNewPath & strCaravanFile
                        Else
                            bteByte = 7
                            strNewFileString = Replace(strNewPath & strCaravanFile, "SaveData\Sys", "\SaveData\Sys\")
                        End If


                        ' The path is walked from its last character to its first, and the first
                        ' bteByte backslashes met become forward slashes; the result is reversed
                        ' back below. For C:\a\b\c\d\e\f\winsys.dxb with 6, this gives
                        ' C:\a/b/c/d/e/f/winsys.dxb, and the backslash after C: survives because
                        ' it is the seventh.
                        For lngCharByPos = Len(strNewFileString) To 1 Step -1
                            If Mid(strNewFileString, lngCharByPos, 1) = "\" And bteSlashCount < bteByte Then
                                strTempString = strTempString & "/"
                                bteSlashCount = bteSlashCount + 1
                            Else
                                strTempString = strTempString & Mid(strNewFileString, lngCharByPos, 1)
                            End If
                        Next

                        strNewFileString = ""

                        'Write whats left backwards
                        For lngCharByPos = Len(strTempString) To 1 Step -1
                            strNewFileString = strNewFileString & Mid(strTempString, lngCharByPos, 1)
                        Next


                        ' When the result has a slash within its first three characters, the first
                        ' slash is replaced. If no backslash is left at all it becomes \/, so
                        ' C:/a/b/c/d/e/winsys.dxb (from a path with only six backslashes) gives
                        ' C:\/a/b/c/d/e/winsys.dxb; otherwise it becomes a plain backslash.
                        If InStr(Mid(strNewFileString, 1, 3), "/") > 0 Then
                            If InStr(strNewFileString, "\") = 0 Then
                                strNewFileString = Replace(strNewFileString, "/", "\/", 1, 1)
                            Else
                                strNewFileString = Replace(strNewFileString, "/", "\", 1, 1)
                            End If

                        End If


                        ' The new path is written right after the copied header. The length byte
                        ' at 53 is overwritten only after the rest of the file is copied, and a
                        ' path longer than 255 characters makes CByte throw before the original
                        ' file is replaced.
                        FilePut(intFileTmp, strNewFileString, , False) 'Write new file path

                        'Get byte 53 which is a numerical byte with the total length of these backslash/newpath
                        FileGet(intFile, bteByte, 53)

                        'Write remaining lines
                        For lngFinalFilePosition = 57 + bteByte To LOF(intFile)
                            ' bteByte was reloaded with the original length from position 53, so
                            ' copying starts right after the old path however long the new one is.
                            FileGet(intFile, bteByte, lngFinalFilePosition)
                            FilePut(intFileTmp, bteByte)
                        Next
                        'Write the length of the new script file
                        'UNKNOWN LENGTH ISSUES MIGHT BE RELATED TO THE NEW PATH IS TOO LONG OR TOO SHORT FOR SPECIFIC LENGTH
                        'This might be fixed in newer games relating to other glitches relating to this supposed different length
                        'For now we will not let the program cut off characters as this will ruin the file
                        FilePut(intFileTmp, CByte(Len(strNewFileString)), 53)

                        FileClose(intFileTmp)
                        FileClose(intFile)

                        ' The original is deleted and replaced by a copy of the tmp file, which is
                        ' then removed, and the result is set to 1.
                        Kill(strPath & strCaravanFile)
                        FileCopy(strPath & strCaravanFile & "tmp", strPath & strCaravanFile)
                        Kill(strPath & strCaravanFile & "tmp")

                        FixCaravanFiles = 1
                    End If

                    ' The check value is computed from the file as it now is on disk, so after a
                    ' path rewrite it covers the new content.
                    intCaravanCheck = CreateCaravanCheck(strPath & strCaravanFile)

                    FileOpen(intFile, strPath & strCaravanFile, OpenMode.Binary)
                    FileGet(intFile, intReadCaravanCheck, 1)

                    ' Only a differing value is written, and the result becomes 2 only when no
                    ' path was rewritten, so 1 takes precedence over 2.
                    If intReadCaravanCheck <> intCaravanCheck Then
                        FilePut(intFile, intCaravanCheck, 1)
                        If FixCaravanFiles = 0 Then FixCaravanFiles = 2
                    End If
                    FileClose(intFile)

                End If

                ' Lets the window process pending messages between the two files.
                Windows.Forms.Application.DoEvents()

            Next


        Catch Ex As Exception
            ' Both file numbers are closed, whichever was open when the error occurred, and the
            ' result keeps whatever value it had reached.
            FileClose(intFile, intFileTmp)
            ErrorEvent(Err.GetException, "Failed to fix file(s).", "(FixCaravanFiles() Error)", Nothing)
        End Try

        Return FixCaravanFiles

    End Function

    ''' <summary>
    ''' Writes a grid width and height into each winsys file that exists, then rewrites its check
    ''' value at position 1. Both fields sit after the stored path, at path length + 70 and + 88, so
    ''' the length byte at 53 is read to find them. It returns 3 when neither file exists, 2 after
    ''' both passes finish, and -1 after an error is reported.
    ''' </summary>
    Public Function ExpandCaravan(Optional ByVal strPath As String = "", Optional ByVal bteWidth As Short = 0, Optional ByVal bteHeight As Short = 0) As Short

        Dim bteByte As Byte

        Dim intFile As Short

        Dim intLoop As Short
        Dim strCaravanFile As String

        If strPath = "" Then strPath = Replace(File, "\player.chr", "")

        If Not Exists(strPath & "\winsys.dxb") And Not Exists(strPath & "\winsys.dxg") Then
            Return 3
        End If

        intFile = FreeFile()

        Try

            For intLoop = 0 To 1
                If intLoop = 0 Then strCaravanFile = "\winsys.dxb" Else strCaravanFile = "\winsys.dxg"
                ' A missing file is skipped, so one file is enough for the call to succeed.
                If Not Exists(strPath & strCaravanFile) Then Continue For
                FileOpen(intFile, strPath & strCaravanFile, OpenMode.Binary)

                ' When both sizes are 0, the stored 16-bit width picks them: 6 or 9 gives 9 by 15,
                ' and anything else gives 10 by 15. The sizes are then no longer 0, so the second
                ' file receives the same sizes chosen from the first.
                If bteHeight = 0 And bteWidth = 0 Then
                    FileGet(intFile, bteByte, 53)
                    FileGet(intFile, bteWidth, bteByte + 70)
                    If bteWidth = 6 Or bteWidth = 9 Then
                        bteWidth = 9
                        bteHeight = 15
                    Else
                        bteWidth = 10
                        bteHeight = 15
                    End If
                End If

                ' The length byte is read again because the block above runs only when no sizes
                ' were given.
                FileGet(intFile, bteByte, 53)

                FilePut(intFile, bteWidth, bteByte + 70)
                FilePut(intFile, bteHeight, bteByte + 88)
                ' The check value is computed after the new sizes are written, so it covers them.
                FilePut(intFile, CreateCaravanCheck(strPath & strCaravanFile), 1)

                FileClose(intFile)
            Next

            ExpandCaravan = 2

        Catch Ex As Exception
            ExpandCaravan = -1
            ErrorEvent(Err.GetException, "Failed to expand caravan.", "(ExpandCaravan() Error)", Nothing)
        End Try

    End Function

    ''' <summary>
    ''' Parses the file named by File into the fields and controls, checking signatures and version
    ''' bytes and asking the user how to proceed on suspect data. Each field is read in its own Try,
    ''' so one failure is reported and loading continues. Later positions are computed from earlier
    ''' counts, though, so a wrong early value shifts everything after it. Every jump to superExit
    ''' clears the character. With blnReload True, the existing fMemoryStream is parsed as is.
    ''' </summary>
    Public Sub LoadChar(Optional ByVal blnReload As Boolean = False)

        Dim bteByte As Byte
        Dim strByte As String
        Dim bteByte1 As Byte
        Dim bteByte2 As Byte
        Dim sngSingle As Single
        Dim intInteger As Integer
        Dim lngAddress As Long
        Dim Element As Object
        Dim bteChar As Byte
        Dim intLoop As Integer
        Dim intFile As Integer
        Dim clrMonster As System.Drawing.Color
        Dim lngSkillChar As Long
        Dim intIndex As Short

        ' An empty or missing File ends the call without touching the current state.
        If File = "" Or Exists(File) = False Then Exit Sub

        Try

            ' A normal load closes the old stream and lets OpenFile put a fresh copy of the file
            ' in fMemoryStream.
            If blnReload = False Then
                fMemoryStream.Close()
                OpenFile(File, fMemoryStream)
            End If

            ' A zero-length stream is treated as a failed load.
            If fMemoryStream.Length = 0 Then
                MsgBox("Failed to load character into memory or character file is empty!")
                GoTo superExit
            End If

            FileSize = fMemoryStream.Length
        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to load character to memory.", "(LoadChar() Error)", Nothing)
            GoTo superExit
        End Try



        ' Three checks run before parsing: a fixed 32-bit value at position 5, a byte at position
        ' 2 that must not be 32, and a second fixed value at FileSize - 34. The first two stop the
        ' load, while the last only asks whether to continue.
        Try
            'CHECK TO SEE THAT FILE IS VALID
            If GetInteger(5) <> 1684104552 Then
                'FILE MIGHT BE CORRUPTED OR IT MIGHT BE A PSEUDO-NULL FILE; OF SAVE-GAME ERROR DUE TO EXCEPTIONS OR DEBUG DATA AT THE END OF FILE
                MsgBox("The character file you have selected appears to be zeroed out and may not be recoverable!", MsgBoxStyle.Critical, "Possible Zeroed Character")
                GoTo superExit
            End If

            If GetByte(2) = 32 Then
                'TQ or IT tends to modify 0 values wiith a 32 ASCII code
                'THAT IS SOME BYTE THAT IS ZERO, THIS WILL ZERO CHECK TO BE SURE, EVEN THOUGH THE FOLLOWING CHECK WOULD CATCH IT ANYWAY.
                MsgBox("The character file you have selected appears to have been corrupted by the game because of 0-byte replacement but may be recoverable!  You may have to email this character's player.chr file to webmaster@kestrelvane.example for recovery by KestrelVane.", MsgBoxStyle.Critical, "0-Byte Replacement Character")
                GoTo superExit
            End If

            If GetInteger(FileSize - 34) <> 1668506980 Then
                'WHERE THE CHARACTER FILES GO BAD IS NOT TYPICALLY THE BEGINNING, BUT RATHER THE END.
                'CHECK THE END OF THE FILE, USUALLY THIS IS BECAUSE THE GAME DIDN'T PROPERLY SAVE THE FILE, IE: IDLE FOR TOO LONG, KILLED/SPLIT AT LOADING SCREEN, ETC.
                If MsgBox("The character file you have selected appears to be corrupted at the end of the file and may not be recoverable!  This is usually due to a game crash during character saves (like at a loading screen)...in which case the game does not finish saving the file.  These files can sometimes be recovered by someone who knows how to piece together the end file structure (KestrelVane for example, this program's author).  It is recommended you not continue, continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Corrupt Character") = MsgBoxResult.No Then GoTo superExit
            End If

        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to check for corruption.", "(LoadChar() Error)", Nothing)
            GoTo superExit
        End Try

        Try
            Try
                ' Get Header Verison
                bteByte = GetByte(18)
                ' Header versions other than 1 and 2 only produce a warning, and the byte is still
                ' shown.
                If bteByte <> 1 And bteByte <> 2 Then MsgBox("Header version is not 1 or 2, this character may be incompatible with this program.", , "Header Version")
                ' The label text is read back below to decide IT, so this assignment is also how
                ' the header version reaches the rest of the parse.
                frmMain.lblHeaderVersion.Text = bteByte
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get header version information.", "(LoadChar() Error)", Nothing)
            End Try

            Try
                ' Get Gender/Class
                bteByte = GetByte(46)
                ' The byte at 46 must be 7 or 9, the GenderEnum values. Any other value abandons
                ' the load, because this byte is also the length of the class name that follows
                ' it.
                If bteByte = GenderEnum.Male Or bteByte = GenderEnum.Female Then
                    Gender = bteByte
                Else
                    MsgBox("Unknown gender class value, file may be corrupted, cancelling operation!", MsgBoxStyle.Exclamation, "Gender Error!")
                    GoTo superExit
                End If

                If bteByte = GenderEnum.Female Then frmMain.optFemale.Checked = True Else frmMain.optMale.Checked = True

                ' Every field located from here on is placed relative to the gender byte, which is
                ' why a Female file's fields sit two bytes later than a Male file's.
                locGender = 46
                locUniqueID = 62 + Gender
                locStreamData = 96 + Gender

            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get gender/class information.", "(LoadChar() Error)", Nothing)
            End Try

            Try
                ' For header version 1, the player version is the byte at 133 + gender byte,
                ' position 140 for a Male file. Otherwise locClassTag is 134 + gender byte, the
                ' byte there becomes ClassTag, and the player version is read ClassTag + 40 bytes
                ' further on. With Male and ClassTag 5, that gives positions 141 and 186.
                If frmMain.lblHeaderVersion.Text = "1" Then
                    IT = False
                    'bteByte is now the rest of the class length
                    bteByte = GetByte(133 + bteByte)
                    ' Player Version will be located at the end of the class
                    locClassTag = 0
                    ClassTag = 0
                Else
                    IT = True
                    'bteByte is now the rest of the class length
                    ' Class Tag will immediately proceed the class length
                    locClassTag = 134 + bteByte
                    'The class tag is now byte...
                    bteByte = GetByte(locClassTag)
                    'We want to store the class tag to use later
                    ClassTag = bteByte
                    'Now we want to read the counter to skip which starts off the Player Version
                    bteByte = GetByte(locClassTag + ClassTag + 40)
                End If

                ' A player version other than 5 only produces a warning.
                If bteByte <> 5 Then MsgBox("Player version is not 5, this character may be incompatible with this program.", , "Player Version")

                frmMain.lblPlayerVersion.Text = bteByte

            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get player version information.", "(LoadChar() Error)", Nothing)
            End Try

            'This is for rebirth location
            InitializeRebirths()

            Try
                ' Get Class Name
                ClassName = ""
                ' The class name is the gender-byte count of bytes starting at position 50, so a
                ' Male file reads 7 bytes from 50 to 56 and a Female file reads 9 bytes from 50 to
                ' 58.
                For intInteger = locGender + 4 To locGender + 3 + Gender
                    bteByte = GetByte(intInteger)
                    ClassName = ClassName & Chr(bteByte)
                Next

                ' A class name other than sorceress or warrior, in any case, leads to an offer to
                ' overwrite it on disk with the name that matches the gender byte, after a backup
                ' tagged classrepairbak. The memory stream is closed first because the write goes
                ' to the file itself.
                If LCase(ClassName) <> "sorceress" And LCase(ClassName) <> "warrior" Then
                    If MsgBox("Character's class does not match valid game values, would you like the Defiler to repair this for you and reload the character?  If you select no, the Defiler will continue loading the character as-is.", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Invalid Class Value") = MsgBoxResult.Yes Then

                        ' Backup character first
                        BackupCharacter("classrepairbak")
                        fMemoryStream.Close()

                        intFile = FreeFile()
                        FileOpen(intFile, File, OpenMode.Binary)
                        ' The replacement has exactly as many characters as the gender byte says,
                        ' for example 7 for Warrior, so it fills positions 50 onward without
                        ' moving any later byte.
                        If Gender = GenderEnum.Male Then
                            FilePut(intFile, "Warrior", locGender + 4, False)
                        ElseIf Gender = GenderEnum.Female Then
                            FilePut(intFile, "Sorceress", locGender + 4, False)
                        Else
                            MsgBox("Character has an unknown class length, unable to continue!", MsgBoxStyle.Critical, "Error!")
                        End If
                        MsgBox("The character has been successfully repaired and will be reloaded now.", MsgBoxStyle.Information, "Success!")
                        FileClose(intFile)
                        frmMain.tmrFixMe.Tag = File

                        ' Ends as a failed load (File cleared), so the caller stops here and
                        ' tmrFixMe loads the repaired file again.
                        GoTo superExit
                    End If
                End If
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get class name information.", "(LoadChar() Error)", Nothing)
            End Try

            ' These are disabled here and enabled again once parsing reaches the waypoint and
            ' rebirth sections below.
            frmMain.DiffWPs.Enabled = False
            frmMain.Rebirth.Enabled = False

            Try

                ' For header versions other than 1, the name follows the class tag at locClassTag
                ' + ClassTag + 82. For version 1 it is at locStreamData + 79, which is position
                ' 182 for a Male file. The name's length byte is read three positions before the
                ' name.
                If IT = True Then locCharName = locClassTag + ClassTag + 82 Else locCharName = locStreamData + 79
                ' Get Character Name Length
                bteByte1 = GetByte(locCharName - 3)

                ' Get Character Name (Name)
                Name = ""

                ' The name is stored two bytes per character, so the loop spans twice the length
                ' and keeps only nonzero bytes. A length of 3 over B,0,o,0,b,0 gives "Bob".
                For lngAddress = locCharName To locCharName + bteByte1 * 2
                    bteByte = GetByte(lngAddress)
                    If bteByte <> 0 Then Name = Name & Chr(bteByte)
                Next

                frmMain.txtName.Text = Name

            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get character name information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Computed relative to the name start; LoadChar itself never reads from this position.
            locPlayerLevel = locCharName - 63

            Try

                ' The main quest byte sits 18 bytes past the end of the name, so its position
                ' moves with the name length.
                locMainQuest = locCharName + bteByte1 * 2 + 18
                bteByte = GetByte(locMainQuest)
                MainQuest = (bteByte > 0)
                MainQuestInt = bteByte

                If bteByte = 1 Then frmMain.mnuCharacterCopyToMainQuest.Enabled = False Else frmMain.mnuCharacterCopyToMainQuest.Enabled = True

            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get main/custom quest information.", "(LoadChar() Error)", Nothing)
            End Try

            ' The suffix shown after the name comes from one of four settings, chosen by IT and by
            ' MainQuest.
            If MainQuest = True Then
                If IT = True Then frmMain.lblCharacterName.Text = Name & " " & frmSettings.txtMainITTag.Text Else frmMain.lblCharacterName.Text = Name & " " & frmSettings.txtMainTag.Text
            Else
                If IT = True Then frmMain.lblCharacterName.Text = Name & " " & frmSettings.txtCustomITTag.Text Else frmMain.lblCharacterName.Text = Name & " " & frmSettings.txtCustomTag.Text
            End If

            frmMain.lblCharacterName.Text = frmMain.lblCharacterName.Text & " (" & FormatFileSize() & ")"

            ' Get Teleport Data Version
            Try
                ' The teleport data version is 943 bytes past the main quest byte when IT is True
                ' and 838 bytes past it otherwise. The Normal waypoint count follows 24 bytes
                ' after the version in both layouts.
                If IT = True Then bteByte = GetByte(locMainQuest + 943) Else bteByte = GetByte(locMainQuest + 838)
                If bteByte <> 1 Then MsgBox("Teleport data version is not 1, this character may be incompatible with this program.", , "Teleport Data Version")
                frmMain.lblTeleportDataVersion.Text = bteByte
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get waypoint version information.", "(LoadChar() Error)", Nothing)
            End Try

            frmMain.DiffWPs.Enabled = True

            ' Get Waypoint's (Normal)
            Try

                If IT = True Then locWaypointsNormal = locMainQuest + 967 Else locWaypointsNormal = locMainQuest + 862
                bteByte = GetByte(locWaypointsNormal)
                NumWaypointsNormal = bteByte
                frmMain.optWPsNormal.Text = "Normal (" & bteByte & ")"

            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get normal difficulty waypoint information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Get Waypoint's (Epic)

            Try
                ' Each difficulty's waypoint block is 24 bytes plus 31 per waypoint, and the next
                ' count sits at that distance. A Normal block at position A with 3 waypoints puts
                ' the Epic count at A + 117.
                locWaypointsEpic = locWaypointsNormal + 24 + NumWaypointsNormal * 31
                bteByte = GetByte(locWaypointsEpic)
                NumWaypointsEpic = bteByte
                frmMain.optWPsEpic.Text = "Epic (" & bteByte & ")"
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get epic difficulty waypoint information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Get Waypoint's (Legendary)
            Try

                locWaypointsLegendary = locWaypointsEpic + 24 + NumWaypointsEpic * 31
                bteByte = GetByte(locWaypointsLegendary)
                NumWaypointsLegendary = bteByte
                OrigNumWaypointsLegendary = bteByte
                frmMain.optWPsLegendary.Text = "Legendary (" & bteByte & ")"

            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get legendary difficulty waypoint information.", "(LoadChar() Error)", Nothing)
            End Try

            Try
                For bteByte2 = 0 To 2
                    strByte = ""
                    If GetNumWaypoints(bteByte2) > 0 Then
                        ' The waypoint text runs from 8 bytes past the count to count * 31 + 4
                        ' bytes past it. Zero bytes are kept as spaces so the text lines up with
                        ' the city names LoadWaypoints builds; a difficulty with no waypoints
                        ' passes no bytes.
                        For intLoop = GetLocWaypoints(bteByte2) + 8 To GetLocWaypoints(bteByte2) + GetNumWaypoints(bteByte2) * 31 + 4
                            bteByte1 = GetByte(intLoop)
                            If bteByte1 <> 0 Then
                                strByte = strByte & Chr(bteByte1)
                            Else 'If the value is zero, the occurs when CHR() is 1 in length
                                strByte = strByte & " "
                            End If
                        Next
                    End If
                    LoadWaypoints(bteByte2, strByte)
                Next
                ' The Normal option is checked and its handler is also called directly, so the
                ' waypoint display code runs even when the option was already checked.
                frmMain.optWPsNormal.Checked = True
                frmMain.optWPs_CheckedChanged(frmMain.optWPsNormal, Nothing)
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to display waypoint information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Get Marker Version
            Try
                ' The marker version byte is 32 bytes past the end of the legendary waypoint
                ' records, and the Normal marker count is another 22 bytes on, at + 54.
                bteByte = GetByte(locWaypointsLegendary + NumWaypointsLegendary * 31 + 32)
                If bteByte <> 1 Then MsgBox("Marker data version is not 1, this character may be incompatible with this program.", , "Marker Data Version")
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get marker version information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Get Marker's
            Try

                ' Get Marker's (Normal)
                locMarkersNormal = locWaypointsLegendary + NumWaypointsLegendary * 31 + 54
                bteByte = GetByte(locMarkersNormal)
                NumMarkersNormal = bteByte

            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get normal difficulty marker information.", "(LoadChar() Error)", Nothing)
            End Try

            Try
                ' Get Marker's (Epic)
                locMarkersEpic = locMarkersNormal + 22 + bteByte * 29
                ' Marker blocks are 22 bytes plus 29 per marker, and bteByte still holds the
                ' Normal count here. With 2 markers, the Epic count is 80 bytes past the Normal
                ' one.
                bteByte = GetByte(locMarkersEpic)
                NumMarkersEpic = bteByte

            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get epic difficulty marker information.", "(LoadChar() Error)", Nothing)
            End Try

            Try
                ' Get Marker's (Legendary)
                locMarkersLegendary = locMarkersEpic + 22 + bteByte * 29
                bteByte = GetByte(locMarkersLegendary)
                NumMarkersLegendary = bteByte

            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get legendary difficulty marker information.", "(LoadChar() Error)", Nothing)
            End Try

            Try
                ' Get Rebirth Location Data Version
                bteByte = GetByte(locMarkersLegendary + NumMarkersLegendary * 29 + 31)
                ' The rebirth version is 31 bytes past the legendary markers, and the Normal
                ' rebirth count is 23 bytes after that.
                If bteByte <> 1 Then MsgBox("Rebirth data version is not 1, this character may be incompatible with this program.", , "Rebirth Data Version")
                frmMain.lblRebirthDataVersion.Text = bteByte
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get rebirth version information.", "(LoadChar() Error)", Nothing)
            End Try

            frmMain.Rebirth.Enabled = True

            ' Get Rebirth Flames (Normal)
            Try
                locRebirthsNormal = locMarkersLegendary + NumMarkersLegendary * 29 + 54
                bteByte = GetByte(locRebirthsNormal)
                NumRebirthsNormal = bteByte
                frmMain.lblRFNormal.Text = bteByte
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get normal difficulty rebirth information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Get Rebirth Flames (Epic)
            Try
                ' Rebirth blocks are 23 bytes plus 30 per entry, chained the same way as waypoints
                ' and markers.
                locRebirthsEpic = locRebirthsNormal + 23 + bteByte * 30
                bteByte = GetByte(locRebirthsEpic)
                NumRebirthsEpic = bteByte
                frmMain.lblRFEpic.Text = bteByte
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get epic difficulty rebirth information.", "(LoadChar() Error)", Nothing)
            End Try


            ' Get Rebirth Flames (Legendary)
            Try
                locRebirthsLegendary = locRebirthsEpic + 23 + bteByte * 30
                bteByte = GetByte(locRebirthsLegendary)
                NumRebirthsLegendary = bteByte
                frmMain.lblRFLegendary.Text = bteByte
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get legendary difficulty rebirth information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Get Respawn Data Version
            Try
                ' The respawn version is 27 bytes past the legendary rebirth entries, and the
                ' Normal starting point is 40 bytes after that.
                bteByte = GetByte(locRebirthsLegendary + NumRebirthsLegendary * 30 + 27)
                If bteByte <> 1 Then MsgBox("Respawn data version is not 1, this character may be incompatible with this program.", , "Respawn Data Version")
                frmMain.lblRespawnDataVersion.Text = bteByte
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get respawn version information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Get Respawn Point (Normal)
            Try
                locStartingPointNormal = locRebirthsLegendary + NumRebirthsLegendary * 30 + 67
                strByte = ""
                ' The 16 bytes are joined as decimal text with a colon before each value, and the
                ' Right call then drops the first colon, giving the same form as a RebirthID
                ' entry.
                For intLoop = locStartingPointNormal To locStartingPointNormal + 15
                    bteByte = GetByte(intLoop)
                    strByte = strByte & ":" & bteByte
                Next intLoop

                strByte = Right(strByte, Len(strByte) - 1)

                StartingPoints(0) = strByte
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get normal difficulty respawn information.", "(LoadChar() Error)", Nothing)
            End Try

            Try
                ' Get Respawn Point (Epic)
                locStartingPointEpic = locStartingPointNormal + 52
                ' The Epic and Legendary starting points each sit 52 bytes after the previous one.
                strByte = ""
                For intLoop = locStartingPointEpic To locStartingPointEpic + 15
                    bteByte = GetByte(intLoop)
                    strByte = strByte & ":" & bteByte
                Next intLoop

                strByte = Right(strByte, Len(strByte) - 1)

                StartingPoints(1) = strByte
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get epic difficulty respawn information.", "(LoadChar() Error)", Nothing)
            End Try

            Try
                ' Get Respawn Point (Legendary)
                locStartingPointLegendary = locStartingPointEpic + 52
                strByte = ""
                For intLoop = locStartingPointLegendary To locStartingPointLegendary + 15
                    bteByte = GetByte(intLoop)
                    strByte = strByte & ":" & bteByte
                Next intLoop

                strByte = Right(strByte, Len(strByte) - 1)

                StartingPoints(2) = strByte
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get legendary difficulty respawn information.", "(LoadChar() Error)", Nothing)
            End Try

            frmMain.optRFEpic.Checked = True
            frmMain.optRFNormal.Checked = True
            ' Get Gold
            'TQPATCH121518

            ' Waypoint and Rebirth fields were enlarged from 4 bytes to 5 bytes to account for more countries
            ' Each of the three difficulty fields for each one needed to be adjusted, Either intCharName or lngGold would have to be adjusted lower
            ' The WP/RB is the top line of each char in the hex analysys so that brings the PlayerX and PlayerY closer to the Gold
            ' Gold has stayed pretty consistant at the end of the char file.

            locGold = locStartingPointLegendary + 25

            ' Gold is 25 bytes past the start of the legendary starting point, which is 9 bytes
            ' after its 16 identifier bytes. The compass byte is 20 bytes further on.
            intInteger = GetInteger(locGold)
            Gold = intInteger
            frmMain.txtGold.Text = Format(intInteger, "#,##0")

            ' Get Compass State
            locCompassState = locGold + 20
            bteByte = GetByte(locCompassState)
            CompassState = bteByte

            Try
                ' Get Character Texture
                locCharacterTexture = locCompassState + 101
                ' The texture path length byte is 101 bytes past the compass byte, and the text
                ' starts 4 bytes after the length byte, with zero bytes left out.
                bteByte = GetByte(locCharacterTexture)
                CharacterTexture = ""
                For lngAddress = locCharacterTexture + 4 To locCharacterTexture + 3 + bteByte
                    bteByte = GetByte(lngAddress)
                    If bteByte <> 0 Then CharacterTexture = CharacterTexture & Chr(bteByte)
                Next

                ' The tunic color is the text after the first underscore minus its last four
                ' characters, so a texture ending in body_red.tex gives "red". Without an
                ' underscore the color box is disabled and TunicColor keeps its previous value.
                If InStr(1, CharacterTexture, "_") Then
                    strByte = Mid(CharacterTexture, InStr(1, CharacterTexture, "_"))
                    strByte = Mid(strByte, 2)
                    strByte = Left(strByte, Len(strByte) - 4)
                    TunicColor = strByte

                    ' The loop selects the first matching entry. When it reaches the last entry
                    ' without a match, it appends the color and selects it; with an empty list,
                    ' nothing is selected or added.
                    For intInteger = 0 To frmMain.cboTunicColor.Items.Count - 1
                        If frmMain.cboTunicColor.Items(intInteger) = strByte Then
                            frmMain.cboTunicColor.SelectedIndex = intInteger
                            Exit For
                        ElseIf intInteger = frmMain.cboTunicColor.Items.Count - 1 And frmMain.cboTunicColor.Items(intInteger) <> strByte Then
                            frmMain.cboTunicColor.Items.Add(strByte)
                            frmMain.cboTunicColor.SelectedIndex = intInteger + 1
                            Exit For
                        End If
                    Next

                    frmMain.cboTunicColor.Enabled = True
                Else
                    frmMain.cboTunicColor.Enabled = False
                End If

            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get character texture/tunic color information.", "(LoadChar() Error)", Nothing)
            End Try


            ' The difficulty byte is found from the end of the texture path: 98 bytes further when
            ' IT is True and 12 otherwise. Len(CharacterTexture) counts only the nonzero bytes
            ' that were kept.
            If IT = True Then locDifficulty = locCharacterTexture + Len(CharacterTexture) + 98 Else locDifficulty = locCharacterTexture + Len(CharacterTexture) + 12

            bteByte = GetByte(locDifficulty)
            ' Values above 2 set Difficulty to -1 and leave the difficulty box unchanged.
            If bteByte >= 0 And bteByte <= 2 Then
                Difficulty = bteByte
                frmMain.cboHighestDifficulty.SelectedIndex = bteByte
            Else
                Difficulty = -1
            End If

            ' Get Skills
            frmMain.cmdResetMasteryOne.Visible = False
            frmMain.cmdResetMasteryTwo.Visible = False

            Try
                ' Get Number Of Skills/Rewards
                bteByte = GetByte(locDifficulty + 68)
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get total skills/rewards information.", "(LoadChar() Error)", Nothing)
            End Try

            ' The skill count is 68 bytes past the difficulty byte, and the first skill record
            ' starts 104 bytes past it.
            lngAddress = locDifficulty + 104

            Try
                ' Each record starts with a path length L. The path is L bytes from + 4, the value
                ' byte is at + L + 18, the enabled byte is at + L + 38, and the next record starts
                ' at + L + 154. For L = 30 at position A, those are A + 48, A + 68 and A + 184. A
                ' count of 0 skips the loop.
                While bteByte <> 0
                    bteChar = GetByte(lngAddress)
                    strByte = ""
                    For lngSkillChar = lngAddress + 4 To lngAddress + 3 + bteChar
                        bteByte2 = GetByte(lngSkillChar)
                        strByte = strByte & Chr(bteByte2)
                    Next lngSkillChar
                    AddSkill(strByte, GetByte(lngAddress + bteChar + 18), GetByte(lngAddress + bteChar + 38), lngAddress, bteChar)

                    ' Get Mastery Values

                    If Right(LCase(strByte), 11) = "mastery.dbr" Or Right(LCase(strByte), 11) = "mastery0dbr" Then
                        ' A path ending in mastery.dbr or mastery0dbr, compared in lower case, is
                        ' a mastery, and the 0 form marks a disabled one. For
                        ' Records\Skills\Alpha\AlphaMastery.dbr, the label gets Alpha (the last
                        ' segment minus 11 characters) and the tree gets the segment before it,
                        ' also Alpha.
                        Element = Split(strByte, "\")
                        ' The first mastery found fills slot one and the second fills slot two.
                        ' Any further mastery paths are kept only as skills.
                        If frmMain.lblMasteryOne.Text = "<None>" Then
                            frmMain.lblMasteryOne.Text = Left(Element(UBound(Element)), Len(Element(UBound(Element))) - 11)
                            MasteryOne = frmMain.lblMasteryOne.Text
                            MasteryOneTree = Element(UBound(Element) - 1)
                            locMasteryOne = lngAddress
                            ' Right after AddSkill, UBound(SkillLocations) is the index of this
                            ' skill, so the SkillNum fields point into the skill arrays.
                            MasteryOneSkillNum = UBound(SkillLocations)
                            frmMain.cmdResetMasteryOne.Enabled = True
                            If Right(LCase(strByte), 11) = "mastery0dbr" Then
                                frmMain.cmdResetMasteryOne.Text = "Restore"
                                frmMain.lblMasteryOne.Text = frmMain.lblMasteryOne.Text & " <Disabled>"
                            Else
                                frmMain.cmdResetMasteryOne.Text = "Remove"
                            End If
                            frmMain.cmdResetMasteryOne.Visible = True
                        ElseIf frmMain.lblMasteryTwo.Text = "<None>" Then
                            frmMain.lblMasteryTwo.Text = Left(Element(UBound(Element)), Len(Element(UBound(Element))) - 11)
                            MasteryTwo = frmMain.lblMasteryTwo.Text
                            MasteryTwoTree = Element(UBound(Element) - 1)
                            locMasteryTwo = lngAddress
                            MasteryTwoSkillNum = UBound(SkillLocations)
                            frmMain.cmdResetMasteryTwo.Enabled = True
                            If Right(LCase(strByte), 11) = "mastery0dbr" Then
                                frmMain.cmdResetMasteryTwo.Text = "Restore"
                                frmMain.lblMasteryTwo.Text = frmMain.lblMasteryTwo.Text & " <Disabled>"
                            Else
                                frmMain.cmdResetMasteryTwo.Text = "Remove"
                            End If
                            frmMain.cmdResetMasteryTwo.Visible = True
                        End If
                    End If

                    lngAddress = lngAddress + bteChar + 154
                    bteByte = bteByte - 1
                End While
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get skill/reward information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Get Masteries Available
            Try
                ' Masteries allowed is 12 bytes before the address where the skill loop stopped,
                ' so with no skills it is at locDifficulty + 92.
                locMasteriesAllowed = lngAddress - 12
                bteByte = GetByte(locMasteriesAllowed)
                MasteriesAllowed = bteByte
                If bteByte >= 0 And bteByte <= 2 Then frmMain.cboMasteriesAvailable.SelectedIndex = bteByte
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get masteries allowed information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Get Reclamation Points Used
            locReclamationPointsUsed = locMasteriesAllowed + 34
            ' Reclamation points used is 34 bytes past masteries allowed, and the level follows
            ' 537 bytes past that.
            bteByte = GetByte(locReclamationPointsUsed)
            ReclamationPointsUsed = bteByte
            frmMain.lblReclamationPoints.Text = bteByte

            ' Get Level

            'TQPATCH121518 TQ PATCH ENLARGED ALL SKILL BYTES TO 5 BYTES -> 2 TO EXPAND TEXTURE OPTIONS FOR PC MASTERY SYSTEM
            'added the extra text to the Stream and WP tokens to shift data over by 2
            locLevel = locReclamationPointsUsed + 537
            intInteger = GetInteger(locLevel)
            frmMain.lblLevel.Text = Format(intInteger, "#,##0")
            Level = intInteger

            ' Get Experience
            'TQPATCH121518 TQ PATCH ENLARGED ALL SKILL BYTES TO 5 BYTES -> 2 TO EXPAND TEXTURE OPTIONS FOR PC MASTERY SYSTEM
            'added the extra text to the Stream and WP tokens to shift data over by 2
            locExperience = locLevel + 37
            ' Each field from here on lies a fixed distance after the one before. Experience is 37
            ' after level, modifier points 22 after that, skill points 19 after that, and strength
            ' 48 after skill points.
            intInteger = GetInteger(locExperience)
            Experience = intInteger
            frmMain.txtExperience.Text = Format(Experience, "#,##0")

            ' Get Modifier Points
            locModifierPoints = locExperience + 22
            intInteger = GetInteger(locModifierPoints)
            ModifierPoints = intInteger
            frmMain.lblStatPoints.Text = Format(intInteger, "#,##0")

            ' Get Skill Points
            locSkillPoints = locModifierPoints + 19
            intInteger = GetInteger(locSkillPoints)
            SkillPoints = intInteger
            frmMain.lblSkillPoints.Text = Format(intInteger, "#,##0")

            ' Get Strength
            locStrength = locSkillPoints + 48
            ' The five attributes are 32-bit floats 12 bytes apart, in the order strength,
            ' dexterity, intelligence, health and energy, and are shown rounded to whole numbers.
            sngSingle = GetSingle(locStrength)
            Strength = sngSingle
            frmMain.lblStrength.Text = Format(sngSingle, "#,##0")

            ' Get Dexterity
            locDexterity = locStrength + 12
            sngSingle = GetSingle(locDexterity)
            Dexterity = sngSingle
            frmMain.lblDexterity.Text = Format(sngSingle, "#,##0")

            ' Get Intelligence
            locIntelligence = locDexterity + 12
            sngSingle = GetSingle(locIntelligence)
            Intelligence = sngSingle
            frmMain.lblIntelligence.Text = Format(sngSingle, "#,##0")

            ' Get Health
            locHealth = locIntelligence + 12
            sngSingle = GetSingle(locHealth)
            Health = sngSingle
            frmMain.lblHealth.Text = Format(sngSingle, "#,##0")

            ' Get Energy
            locEnergy = locHealth + 12
            sngSingle = GetSingle(locEnergy)
            Energy = sngSingle
            frmMain.lblEnergy.Text = Format(sngSingle, "#,##0")

            ' Get Time Playing In Seconds
            locPlayTimeInSeconds = locEnergy + 61
            ' Play time is 61 bytes after energy. Deaths, kills, experience from kills and the
            ' potion counts then follow at the distances shown.
            intInteger = GetInteger(locPlayTimeInSeconds)
            PlayTimeInSeconds = intInteger
            frmMain.txtPlayTimeInSeconds.Text = Format(intInteger, "#,##0")

            ' Get Number Of Deaths
            locNumberOfDeaths = locPlayTimeInSeconds + 22
            intInteger = GetInteger(locNumberOfDeaths)
            NumberOfDeaths = intInteger
            frmMain.txtNumberOfDeaths.Text = Format(intInteger, "#,##0")

            ' Get Number Of Kills
            locNumberOfKills = locNumberOfDeaths + 21
            intInteger = GetInteger(locNumberOfKills)
            NumberOfKills = intInteger
            frmMain.txtNumberOfKills.Text = Format(intInteger, "#,##0")

            ' Get Experience From Kills
            locExperienceFromKills = locNumberOfKills + 27
            intInteger = GetInteger(locExperienceFromKills)
            ExperienceFromKills = intInteger
            frmMain.txtExperienceFromKills.Text = Format(intInteger, "#,##0")

            ' Get Health Potions Used
            locHealthPotionsUsed = locExperienceFromKills + 25
            intInteger = GetInteger(locHealthPotionsUsed)
            HealthPotionsUsed = intInteger
            frmMain.lblHealthPotions.Text = Format(intInteger, "#,##0")

            ' Get Mana Potions Used
            locManaPotionsUsed = locHealthPotionsUsed + 23
            intInteger = GetInteger(locManaPotionsUsed)
            ManaPotionsUsed = intInteger
            frmMain.lblManaPotions.Text = Format(intInteger, "#,##0")

            ' Get Max Level
            locMaxLevel = locManaPotionsUsed + 16

            ' Get Hits Received
            locHitsReceived = locMaxLevel + 23

            ' locMaxLevel is only a step in the chain, 16 bytes past mana potions; nothing is read
            ' there, and hits received lies 23 bytes further on.
            intInteger = GetInteger(locHitsReceived)
            HitsReceived = intInteger
            frmMain.txtHitsReceived.Text = Format(intInteger, "#,##0")

            ' Get Hits Inflicted
            locHitsInflicted = locHitsReceived + 24

            intInteger = GetInteger(locHitsInflicted)
            HitsInflicted = intInteger
            frmMain.txtHitsInflicted.Text = Format(intInteger, "#,##0")

            ' Get Greatest Damage Dealt
            locGreatestDamageDealt = locHitsInflicted + 31
            ' Greatest damage is stored as a float and kept rounded to the nearest whole number.
            sngSingle = GetSingle(locGreatestDamageDealt)
            GreatestDamageDealt = Math.Round(sngSingle)
            frmMain.txtGreatestDamage.Text = Format(GreatestDamageDealt, "#,##0")

            ' Get Greatest Monster Killed (Normal)
            Try
                locGreatestMonsterKilledNormal = locGreatestDamageDealt + 39
                ' Each greatest-monster record starts with a length byte. A length of 0 empties
                ' the text box but leaves this difficulty's name, level and color fields as they
                ' were.
                bteByte = GetByte(locGreatestMonsterKilledNormal)
                GreatestMonsterKilledNormalLength = bteByte
                frmMain.txtMonsterNormal.Text = ""
                If bteByte <> 0 Then
                    bteByte2 = GetByte(locGreatestMonsterKilledNormal + 8)
                    ' The byte 8 past the record start picks White, Yellow or Red. Any other value
                    ' keeps clrMonster from the previous difficulty in this load, or Color.Empty
                    ' for the first one.
                    Select Case bteByte2
                        Case Is = 119
                            clrMonster = System.Drawing.Color.White
                        Case Is = 121
                            clrMonster = System.Drawing.Color.Yellow
                        Case Is = 114
                            clrMonster = System.Drawing.Color.Red
                    End Select

                    intInteger = 0
                    strByte = ""
                    ' The name is read starting 11 bytes in, for length * 2 - 6 bytes, dropping
                    ' zero bytes and four marker byte values. The level byte follows at 46 plus
                    ' that count, so with length 10, 14 bytes are read and the level is at + 60.
                    While intInteger <> (bteByte * 2) - 6
                        bteByte1 = GetByte(locGreatestMonsterKilledNormal + 11 + intInteger)
                        If bteByte1 <> 125 And bteByte1 <> 42 And bteByte1 <> 123 And bteByte1 <> 40 And bteByte1 <> 0 Then
                            strByte = strByte & Chr(bteByte1)
                        End If
                        intInteger = intInteger + 1
                    End While

                    bteByte2 = GetByte(locGreatestMonsterKilledNormal + 46 + intInteger)

                    GreatestMonsterKilledNormal = Replace(strByte, Chr(0), "")
                    GreatestMonsterKilledNormalLevel = bteByte2
                    GreatestMonsterKilledNormalColor = clrMonster

                    frmMain.txtMonsterNormal.Text = GreatestMonsterKilledNormal & " [" & GreatestMonsterKilledNormalLevel & "]"
                End If
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get greatest monster killed (normal) information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Get Greatest Monster Killed (Epic)
            Try
                ' The next record is length * 2 + 125 bytes past the start of this one, using the
                ' stored length. Length 10 puts it 145 bytes on, and length 0 puts it 125 bytes
                ' on.
                locGreatestMonsterKilledEpic = locGreatestMonsterKilledNormal + GreatestMonsterKilledNormalLength * 2 + 125

                bteByte = GetByte(locGreatestMonsterKilledEpic)
                GreatestMonsterKilledEpicLength = bteByte
                frmMain.txtMonsterEpic.Text = ""
                If bteByte <> 0 Then
                    bteByte2 = GetByte(locGreatestMonsterKilledEpic + 8)
                    Select Case bteByte2
                        Case Is = 119
                            clrMonster = System.Drawing.Color.White
                        Case Is = 121
                            clrMonster = System.Drawing.Color.Yellow
                        Case Is = 114
                            clrMonster = System.Drawing.Color.Red
                    End Select

                    intInteger = 0
                    strByte = ""
                    While intInteger <> (bteByte * 2) - 6
                        bteByte1 = GetByte(locGreatestMonsterKilledEpic + 11 + intInteger)
                        If bteByte1 <> 125 And bteByte1 <> 42 And bteByte1 <> 123 And bteByte1 <> 40 And bteByte1 <> 0 Then
                            strByte = strByte & Chr(bteByte1)
                        End If
                        intInteger = intInteger + 1
                    End While

                    bteByte2 = GetByte(locGreatestMonsterKilledEpic + 46 + intInteger)

                    GreatestMonsterKilledEpic = Replace(strByte, Chr(0), "")
                    GreatestMonsterKilledEpicLevel = bteByte2
                    GreatestMonsterKilledEpicColor = clrMonster

                    frmMain.txtMonsterEpic.Text = GreatestMonsterKilledEpic & " [" & GreatestMonsterKilledEpicLevel & "]"

                End If
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get greatest monster killed (epic) information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Get Greatest Monster Killed (Legendary)
            Try
                locGreatestMonsterKilledLegendary = locGreatestMonsterKilledEpic + GreatestMonsterKilledEpicLength * 2 + 125

                bteByte = GetByte(locGreatestMonsterKilledLegendary)
                GreatestMonsterKilledLegendaryLength = bteByte
                frmMain.txtMonsterLegendary.Text = ""
                If bteByte <> 0 Then
                    bteByte2 = GetByte(locGreatestMonsterKilledLegendary + 8)
                    Select Case bteByte2
                        Case Is = 119
                            clrMonster = System.Drawing.Color.White
                        Case Is = 121
                            clrMonster = System.Drawing.Color.Yellow
                        Case Is = 114
                            clrMonster = System.Drawing.Color.Red
                    End Select

                    intInteger = 0
                    strByte = ""
                    While intInteger <> (bteByte * 2) - 6
                        bteByte1 = GetByte(locGreatestMonsterKilledLegendary + 11 + intInteger)
                        If bteByte1 <> 125 And bteByte1 <> 42 And bteByte1 <> 123 And bteByte1 <> 40 And bteByte1 <> 0 Then
                            strByte = strByte & Chr(bteByte1)
                        End If
                        intInteger = intInteger + 1
                    End While

                    bteByte2 = GetByte(locGreatestMonsterKilledLegendary + 46 + intInteger)

                    GreatestMonsterKilledLegendary = Replace(strByte, Chr(0), "")
                    GreatestMonsterKilledLegendaryLevel = bteByte2
                    GreatestMonsterKilledLegendaryColor = clrMonster

                    frmMain.txtMonsterLegendary.Text = GreatestMonsterKilledLegendary & " [" & GreatestMonsterKilledLegendaryLevel & "]"
                End If
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to get greatest monster killed (legendary) information.", "(LoadChar() Error)", Nothing)
            End Try

            ' Get Critical Hits Inflicted
            locCriticalHitsInflicted = locGreatestMonsterKilledLegendary + GreatestMonsterKilledLegendaryLength * 2 + 115
            ' Critical hits inflicted follows the legendary record at length * 2 + 115, and
            ' critical hits received is 28 bytes further on. The latter is stored but not shown.
            intInteger = GetInteger(locCriticalHitsInflicted)
            CriticalHitsInflicted = intInteger
            frmMain.txtCriticalHitsInflicted.Text = Format(intInteger, "#,##0")

            ' Get Critical Hits Received
            locCriticalHitsReceived = locCriticalHitsInflicted + 28
            intInteger = GetInteger(locCriticalHitsReceived)
            CriticalHitsReceived = intInteger

            ' Get Number Of Sacks
            Try
                ' The sack count is 121 bytes past critical hits received and is read as 16 bits.
                ' The label shows one less, so 4 sacks display as 3 bags and 0 displays as 0.
                locNumberOfSacks = locCriticalHitsReceived + 121
                intInteger = GetShort(locNumberOfSacks)
                NumberOfSacks = intInteger
                frmMain.lblNumberOfBags.Text = "Number Of Bags: " & Replace(intInteger - 1, "-1", "0")
            Catch Ex As Exception
                If frmSettings.chkIgnoreInventoryErrors.Checked = False Then ErrorEvent(Err.GetException, "Failed to get number of sacks information.", "(LoadChar() Error)", Nothing)
            End Try


            'Load inventory
            If intInteger > 0 Then
                ' Inventory is parsed only when the sack count read above is positive.
                Try
                    ' Get Current Bag
                    locCurrentSack = locNumberOfSacks + 69

                    ' The selected bag is 69 bytes past the sack count, and the main inventory
                    ' item count is 47 bytes after that. A value of 0 is shown as None.
                    intInteger = GetInteger(locCurrentSack)
                    CurrentSack = intInteger

                    If intInteger = 0 Then
                        frmMain.lblSelectedBag.Text = "Selected: None"
                    Else
                        frmMain.lblSelectedBag.Text = "Selected: " & intInteger
                    End If

                    ' Get Number Of Items
                    locNumberOfItems = locCurrentSack + 47

                    intInteger = GetInteger(locNumberOfItems)
                    NumberOfItems = intInteger

                    ' The inventory setting can skip item parsing entirely, leaving the inventory
                    ' arrays as they were.
                    If frmSettings.chkDisableInventory.Checked = False Then LoadInventory()

                Catch Ex As Exception
                    If frmSettings.chkIgnoreInventoryErrors.Checked = False Then ErrorEvent(Err.GetException, "Failed to parse character inventory.", "(LoadChar() Error)", Nothing)
                End Try
            End If

            ' Score is 3200 + experience from kills - 6500 per death - 1625 per minute played. For
            ' example, 200,000 experience, 1 death and 600 seconds give 3200 + 200000 - 6500 -
            ' 16250 = 180,450.
            frmMain.txtPlayerScore.Text = Format(Math.Round(3200 + Val(ExperienceFromKills) - (Val(NumberOfDeaths) * 6500) - ((Val(PlayTimeInSeconds) / 60) * 5 * 325)), "#,##0")
            ' The three ratio displays read the fields set above, so they must run after
            ' experience, level, kills and deaths are loaded.
            DisplayKDR()
            DisplayKLR()
            DisplayXLR()

            ' Calculate Death Penalty
            Try
                ' Penalties are level cubed times 1/9, 4/9 and 7/9, truncated, so level 10 gives
                ' 111, 444 and 777. The tombstone lines shown when IT is True multiply by
                ' 0.849971, giving 94 for Normal.
                frmMain.lblDeathPenalty.Text = "Normal: " & Format(Math.Truncate(Level ^ 3 * 0.1111111111111111), "#,##0")
                If IT = True Then frmMain.lblDeathPenalty.Text = frmMain.lblDeathPenalty.Text & vbNewLine & "    Tombstone Recovery: " & Format(Math.Truncate(Level ^ 3 * 0.1111111111111111 * 0.849971), "#,##0")
                frmMain.lblDeathPenalty.Text = frmMain.lblDeathPenalty.Text & vbNewLine & "Epic: " & Format(Math.Truncate(Level ^ 3 * 0.4444444444444444), "#,##0")
                If IT = True Then frmMain.lblDeathPenalty.Text = frmMain.lblDeathPenalty.Text & vbNewLine & "    Tombstone Recovery: " & Format(Math.Truncate(Level ^ 3 * 0.4444444444444444 * 0.849971), "#,##0")
                frmMain.lblDeathPenalty.Text = frmMain.lblDeathPenalty.Text & vbNewLine & "Legendary: " & Format(Math.Truncate(Level ^ 3 * 0.7777777777777778), "#,##0")
                If IT = True Then frmMain.lblDeathPenalty.Text = frmMain.lblDeathPenalty.Text & vbNewLine & "    Tombstone Recovery: " & Format(Math.Truncate(Level ^ 3 * 0.7777777777777778 * 0.849971), "#,##0")
            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to calculate death penalties information.", "(LoadChar() Error)", Nothing)
            End Try


            Try
                'Add skills to skills list box
                For intIndex = 1 To Skills()
                    ' Skills start at index 1 because slot 0 is the placeholder. Paths containing
                    ' "Reward" or "Default" are left out, and the rest show their last path
                    ' segment minus four characters, so ...\Alpha\Fireball.dbr appears as
                    ' Fireball.
                    If InStr(GetSkillName(intIndex), "Reward") <= 0 And InStr(GetSkillName(intIndex), "Default") <= 0 Then
                        Element = Split(GetSkillName(intIndex), "\")
                        frmMain.lstSkills.Items.Add(Left(Element(UBound(Element)), Len(Element(UBound(Element))) - 4))
                        ' lstSkillsIndex is filled in step with lstSkills, so the same row in both
                        ' gives the displayed name and its skill array index.
                        frmMain.lstSkillsIndex.Items.Add(intIndex)
                    End If
                Next

                frmMain.lblTotalSkills.Text = "Total Skills: " & frmMain.lstSkills.Items.Count

            Catch Ex As Exception
                ErrorEvent(Err.GetException, "Failed to display skills.", "(LoadChar() Error)", Nothing)
            End Try

            frmMain.lblCharacterName.Visible = True

            ' Enable forms
            frmMain.Enabled = True

            ' Initial Fix
            frmMain.tmrFixMe.Enabled = False
            frmMain.FixMe()
            frmMain.tmrFixMe.Enabled = True

        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to load general character information.", "(LoadChar() Error)", Nothing)
            GoTo superExit
        End Try

        Exit Sub

superExit:
        ' Every abandoned load ends here. Clear empties File and the skill and inventory arrays,
        ' the form is enabled again, and the stream is closed, so later reads throw until another
        ' successful load.
        Clear()
        frmMain.Enabled = True
        fMemoryStream.Close()

    End Sub

    ''' <summary>
    ''' Walks the item lists in the loaded file, filling Inventory and Bag1 to Bag3 with each item's
    ''' positions and values. It then lists every item's record path in the matching list box. It
    ''' starts from locNumberOfItems, so it depends on LoadChar's earlier results and on the current
    ''' fMemoryStream.
    ''' </summary>
    Public Sub LoadInventory()

        Dim intCount As Integer

        Dim arrItems As Item()
        Dim lstObject As ListBox
        Dim intAddress As Integer

        Dim intItemCount As Integer
        Dim intLoop As Integer
        Dim intLoop2 As Integer

        Dim lngAddress As Integer = locNumberOfItems

        Try


            ' Pass 1 is the main inventory, whose count LoadChar already read, and passes 2 to 4
            ' read each bag's count at the current address. The pass equal to NumberOfSacks + 1
            ' exits, so a file with 2 sacks reads only the main inventory and Bag1.
            For intLoop = 1 To (NumberOfSacks + 1)
                If intLoop = 1 Then
                    intItemCount = NumberOfItems
                    ' arrItems refers to the same array object, so every item written through it
                    ' lands in Inventory, or in the bag array chosen below.
                    ReDim Inventory(NumberOfItems)
                    arrItems = Inventory
                ElseIf intLoop = NumberOfSacks + 1 Then
                    Exit For
                Else
                    Select Case intLoop
                        Case 2
                            locNumberOfBag1Items = lngAddress
                            NumberOfBag1Items = GetInteger(lngAddress)
                            intItemCount = NumberOfBag1Items
                            ReDim Bag1(NumberOfBag1Items)
                            arrItems = Bag1
                        Case 3
                            locNumberOfBag2Items = lngAddress
                            NumberOfBag2Items = GetInteger(lngAddress)
                            intItemCount = NumberOfBag2Items
                            ReDim Bag2(NumberOfBag2Items)
                            arrItems = Bag2
                        Case 4
                            locNumberOfBag3Items = lngAddress
                            NumberOfBag3Items = GetInteger(lngAddress)
                            intItemCount = NumberOfBag3Items
                            ReDim Bag3(NumberOfBag3Items)
                            arrItems = Bag3
                    End Select
                End If

                ' Each list's first item starts 54 bytes past its count.
                lngAddress = lngAddress + 54

                For intLoop2 = 1 To intItemCount

                    ' Each string part is a 32-bit length followed by its text, and the next
                    ' part's length sits a fixed gap after that text: prefix + 18, suffix + 18,
                    ' relic name + 17 and relic bonus + 18. A record path of length 20 at A ends
                    ' at A + 23 and puts the prefix length at A + 38.
                    arrItems(intLoop2).lBaseName = lngAddress
                    arrItems(intLoop2).RecordLength = GetInteger(arrItems(intLoop2).lBaseName)
                    arrItems(intLoop2).Record = GetString(arrItems(intLoop2).lBaseName + 4, arrItems(intLoop2).RecordLength)

                    arrItems(intLoop2).lPrefixName = arrItems(intLoop2).lBaseName + arrItems(intLoop2).RecordLength + 18
                    arrItems(intLoop2).PrefixNameLength = GetInteger(arrItems(intLoop2).lPrefixName)
                    arrItems(intLoop2).PrefixName = GetString(arrItems(intLoop2).lPrefixName + 4, arrItems(intLoop2).PrefixNameLength)

                    arrItems(intLoop2).lSuffixName = arrItems(intLoop2).lPrefixName + arrItems(intLoop2).PrefixNameLength + 18
                    arrItems(intLoop2).SuffixNameLength = GetInteger(arrItems(intLoop2).lSuffixName)
                    arrItems(intLoop2).SuffixName = GetString(arrItems(intLoop2).lSuffixName + 4, arrItems(intLoop2).SuffixNameLength)

                    arrItems(intLoop2).lRelicName = arrItems(intLoop2).lSuffixName + arrItems(intLoop2).SuffixNameLength + 17
                    arrItems(intLoop2).RelicNameLength = GetInteger(arrItems(intLoop2).lRelicName)
                    arrItems(intLoop2).RelicName = GetString(arrItems(intLoop2).lRelicName + 4, arrItems(intLoop2).RelicNameLength)

                    arrItems(intLoop2).lRelicBonus = arrItems(intLoop2).lRelicName + arrItems(intLoop2).RelicNameLength + 18
                    arrItems(intLoop2).RelicBonusLength = GetInteger(arrItems(intLoop2).lRelicBonus)
                    arrItems(intLoop2).RelicBonus = GetString(arrItems(intLoop2).lRelicBonus + 4, arrItems(intLoop2).RelicBonusLength)

                    ' Seed lies RelicBonusLength + 12 bytes past the relic bonus length field, and
                    ' Var1 lies 12 bytes after seed.
                    arrItems(intLoop2).lSeed = arrItems(intLoop2).lRelicBonus + arrItems(intLoop2).RelicBonusLength + 12
                    arrItems(intLoop2).Seed = GetInteger(arrItems(intLoop2).lSeed)

                    arrItems(intLoop2).lVar1 = arrItems(intLoop2).lSeed + 12
                    arrItems(intLoop2).Var1 = GetInteger(arrItems(intLoop2).lVar1)

                    If intLoop <> NumberOfSacks + 1 Then 'We are checking for ItemAttachedLocation

                        arrItems(intLoop2).ItemAttached = 0
                        ' X and Y are 32-bit values 31 and 45 bytes past Var1, and the next item
                        ' starts 71 bytes past Y.
                        arrItems(intLoop2).lPointX = arrItems(intLoop2).lVar1 + 31
                        arrItems(intLoop2).lPointY = arrItems(intLoop2).lPointX + 14
                        arrItems(intLoop2).X = GetInteger(arrItems(intLoop2).lPointX)
                        arrItems(intLoop2).Y = GetInteger(arrItems(intLoop2).lPointY)

                        lngAddress = arrItems(intLoop2).lPointY + 71
                    Else
                        arrItems(intLoop2).lItemAttached = arrItems(intLoop2).lVar1 + 37
                        arrItems(intLoop2).ItemAttached = GetByte(arrItems(intLoop2).lItemAttached)

                        lngAddress = arrItems(intLoop2).lItemAttached + 35

                    End If

                Next

                ' A gap of 10 bytes separates the end of one list from the next list's count.
                lngAddress = lngAddress + 10

            Next
        Catch Ex As Exception
            If frmSettings.chkIgnoreInventoryErrors.Checked = False Then ErrorEvent(Err.GetException, "Failed to load character inventory.", "(LoadInventory() Error)", Nothing)
        End Try


        'Set Listbox object and Inventory/Sack array
        Try
            ' Each of the five arrays is paired with its list box, the box is emptied, and record
            ' paths from index 1 upward are added. An array whose upper bound is 0 leaves its box
            ' empty.
            For intCount = 1 To 5
                Select Case intCount
                    Case Is = 1
                        arrItems = Inventory
                        lstObject = frmMain.lstInventory
                        frmMain.lstInventory.Items.Clear()
                    Case Is = 2
                        arrItems = Bag1
                        lstObject = frmMain.lstBag1
                        frmMain.lstBag1.Items.Clear()
                    Case Is = 3
                        arrItems = Bag2
                        lstObject = frmMain.lstBag2
                        frmMain.lstBag2.Items.Clear()
                    Case Is = 4
                        arrItems = Bag3
                        lstObject = frmMain.lstBag3
                        frmMain.lstBag3.Items.Clear()
                    Case Is = 5
                        arrItems = Equipped
                        lstObject = frmMain.lstEquipped
                        frmMain.lstEquipped.Items.Clear()
                End Select

                If UBound(arrItems) > 0 Then
                    For intAddress = 1 To UBound(arrItems)
                        lstObject.Items.Add(arrItems(intAddress).Record)
                    Next
                End If
            Next
        Catch Ex As Exception
            If frmSettings.chkIgnoreInventoryErrors.Checked = False Then ErrorEvent(Err.GetException, "Failed to display character inventory.", "(LoadInventory() Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Writes one value into the file on disk at a 1-based position, choosing the write by the
    ''' value's runtime type: 16-bit integer, 32-bit integer, single-precision float or string text.
    ''' fMemoryStream is not updated, so GetByte and the other readers see the old bytes until
    ''' LoadChar runs again without blnReload.
    ''' </summary>
    Public Sub SetValue(ByVal lngAddress As Long, ByRef Value As Object, Optional ByVal strBackupName As String = "")

        Dim intFile As Integer
        Dim stream As New System.IO.BinaryWriter(fMemoryStream)
        Dim strDataType As String

        ' A backup name makes BackupCharacter copy the file before the write.
        If strBackupName <> "" Then BackupCharacter(strBackupName)

        intFile = FreeFile()

        Try
            FileOpen(intFile, File, OpenMode.Binary)
            strDataType = Value.GetType.ToString

            If strDataType = "System.Int16" Then
                FilePut(intFile, CShort(Value), lngAddress)
            ElseIf strDataType = "System.Int32" Then
                FilePut(intFile, CInt(Value), lngAddress)
            ElseIf strDataType = "System.Single" Then
                FilePut(intFile, CSng(Value), lngAddress)
            ElseIf strDataType = "System.String" Then
                FilePut(intFile, CStr(Value), lngAddress, False)
            Else
                ' Any other type, Byte included, is refused with a message, and nothing is
                ' written.
                MsgBox("Unrecognized data type, unable to continue." & vbNewLine & vbNewLine & "Data Type: " & Value.GetType.ToString, MsgBoxStyle.Exclamation, "Unknown Data Type")
                FileClose(intFile)
                Exit Sub
            End If

            FileClose(intFile)
        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to set file value.", "(SetValue() Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Shows kills per death to two decimals, so 150 kills with 4 deaths show 37.50. With no
    ''' deaths, the kill count itself is shown.
    ''' </summary>
    Public Sub DisplayKDR()

        Try
            If NumberOfDeaths = 0 Then
                frmMain.txtKillToDeathRatio.Text = Format(NumberOfKills, "#,##0.00")
            Else
                If NumberOfKills = 0 Then
                    frmMain.txtKillToDeathRatio.Text = "0.00"
                Else
                    frmMain.txtKillToDeathRatio.Text = Format(Math.Round(Math.Abs(NumberOfKills / NumberOfDeaths), 2), "#,##0.00")
                End If
            End If
        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to calculate KDR.", "(Kill-To-Death Ratio Error)", Nothing)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Shows kills divided by level, so 150 kills at level 10 show 15.00; no kills show 0.00.
    ''' </summary>
    Public Sub DisplayKLR()

        Try
            If NumberOfKills = 0 Then
                frmMain.txtKillToLevelRatio.Text = "0.00"
            Else
                frmMain.txtKillToLevelRatio.Text = Format(Math.Round(Math.Abs(NumberOfKills / Level), 2), "#,##0.00")
            End If
        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to calculate KLR.", "(Kill-To-Level Ratio Error)", Nothing)
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Shows experience divided by level, so 5,000 experience at level 10 shows 500.00; zero
    ''' experience shows 0.00.
    ''' </summary>
    Public Sub DisplayXLR()
        Try
            If Experience = 0 Then
                frmMain.txtXPToLevelRatio.Text = "0.00"
            Else
                frmMain.txtXPToLevelRatio.Text = Format(Math.Round(Math.Abs(Experience / Level), 2), "#,##0.00")
            End If
        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to calculate XLR.", "(XP-To-Level Ratio Error)", Nothing)
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Reads one byte at a 1-based position, so GetByte(1) is the first byte of the file. With no
    ''' stream given, the caller's Stream argument is set to fMemoryStream because it is ByRef. An
    ''' empty stream returns 0, and a position at or past the end makes ReadByte return -1, which
    ''' CByte rejects with an exception.
    ''' </summary>
    Public Function GetByte(ByVal lngAddress As Integer, Optional ByRef Stream As IO.Stream = Nothing) As Byte
        ' If no stream object was passed, set the default stream...
        If Stream Is Nothing Then Stream = fMemoryStream
        If Stream.Length = 0 Then Exit Function
        Stream.Position = lngAddress - 1
        Return CByte(Stream.ReadByte)
    End Function

    Public Function GetShort(ByVal lngAddress As Integer, Optional ByRef Stream As IO.Stream = Nothing) As Short
        Dim binStream As IO.BinaryReader

        ' If no stream object was passed, set the default stream...
        If Stream Is Nothing Then Stream = fMemoryStream
        If Stream.Length = 0 Then Exit Function
        ' Each call wraps the stream in a new BinaryReader that is never disposed, since disposing
        ' it would close fMemoryStream. Values are read little-endian.
        binStream = New IO.BinaryReader(Stream)
        Stream.Position = lngAddress - 1
        Return binStream.ReadInt16
    End Function

    ''' <summary>
    ''' Same pattern for a 32-bit integer. Reading past the end raises EndOfStreamException, which
    ''' the callers' Try blocks report.
    ''' </summary>
    Public Function GetInteger(ByVal lngAddress As Integer, Optional ByRef Stream As IO.Stream = Nothing) As Integer
        Dim binStream As IO.BinaryReader

        ' If no stream object was passed, set the default stream...
        If Stream Is Nothing Then Stream = fMemoryStream
        If Stream.Length = 0 Then Exit Function
        binStream = New IO.BinaryReader(Stream)
        Stream.Position = lngAddress - 1
        Return binStream.ReadInt32
    End Function

    ''' <summary>
    ''' Same pattern for a 32-bit float, used for the attributes and greatest damage.
    ''' </summary>
    Public Function GetSingle(ByVal lngAddress As Integer, Optional ByRef Stream As IO.Stream = Nothing) As Single
        Dim binStream As IO.BinaryReader

        ' If no stream object was passed, set the default stream...
        If Stream Is Nothing Then Stream = fMemoryStream
        If Stream.Length = 0 Then Exit Function
        binStream = New IO.BinaryReader(Stream)
        Stream.Position = lngAddress - 1
        Return binStream.ReadSingle
    End Function

    ''' <summary>
    ''' Reads intLength bytes from a 1-based position and maps each byte to one character with Chr,
    ''' so text is treated as one byte per character. A length of 0 builds an empty array and
    ''' returns an empty string.
    ''' </summary>
    Public Function GetString(ByVal lngAddress As Integer, ByVal intLength As Short, Optional ByRef Stream As IO.Stream = Nothing) As String

        Dim bteByteArray() As Byte
        Dim strString As String = ""
        Dim intLoop As Short

        ' If no stream object was passed, set the default stream...
        If Stream Is Nothing Then Stream = fMemoryStream
        If Stream.Length = 0 Then Return strString
        strString = ""
        ReDim bteByteArray(intLength - 1)
        Stream.Position = lngAddress - 1
        Stream.Read(bteByteArray, 0, intLength)

        For intLoop = 0 To intLength - 1
            strString = strString & Chr(bteByteArray(intLoop))
        Next

        Return strString

    End Function

    ''' <summary>
    ''' Divides by 1000 rather than 1024 and rounds to two places, so 123,456 bytes give 123.46kb.
    ''' </summary>
    Public Function FormatFileSize() As String

        Dim strFormat As String = ""

        Try
            strFormat = Math.Round(FileSize / 1000, 2) & "kb"
        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to format filesize.", "(FormatFileSize() Error)", Nothing)
        End Try

        Return strFormat

    End Function

    ''' <summary>
    ''' Copies the whole file into a new MemoryStream in 256-byte reads and hands it back through
    ''' the ByRef argument, replacing the caller's stream. A missing file leaves the argument
    ''' unchanged.
    ''' </summary>
    Public Sub OpenFile(ByVal strFile As String, ByRef objMemoryStream As IO.MemoryStream)

        ' Bailout if file doesn't exist...
        If Exists(strFile) = False Then Exit Sub

        Dim objFileStream As IO.FileStream = Nothing
        Dim intLoop As Integer
        Dim bteData() As Byte

        Try

            ' Opening for read with FileShare.ReadWrite allows the file to be read while another
            ' process has it open for writing.
            objFileStream = New IO.FileStream(strFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)

            objMemoryStream = New IO.MemoryStream
            ReDim bteData(256)

            intLoop = objFileStream.Read(bteData, 0, 256)
            While intLoop > 0

                objMemoryStream.Write(bteData, 0, intLoop)
                intLoop = objFileStream.Read(bteData, 0, 256)

            End While

            objFileStream.Close()

        Catch Ex As Exception
            ErrorEvent(Err.GetException, "Failed to open file for memory stream.", "(OpenFile() Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Rewinds the memory stream and writes its full contents to Path, replacing any existing file.
    ''' It returns False for a Nothing stream or any exception and True otherwise, and closes the
    ''' memory stream unless asked to keep it open.
    ''' </summary>
    Public Function SaveToDisk(ByVal Path As String, ByVal MemoryStream As IO.MemoryStream, Optional ByVal LeaveMemoryStreamOpen As Boolean = False) As Boolean

        Dim FileStream As IO.FileStream = Nothing
        Dim i As Integer
        Dim bytBuffer As Byte()

        SaveToDisk = True

        Try

            If MemoryStream Is Nothing Then Return False

            ' Rewind the memory stream...
            MemoryStream.Position = 0

            ' Create a file stream...
            FileStream = New IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.Write)

            ' Create a buffer...
            ReDim bytBuffer(256)

            ' Read in a 256 byte chunk of data...
            i = MemoryStream.Read(bytBuffer, 0, 256)

            ' Loop while data is still getting read...
            While i > 0

                ' Write a chunk of data to file...
                FileStream.Write(bytBuffer, 0, i)

                ' Read in a 256 byte chunk of data...
                i = MemoryStream.Read(bytBuffer, 0, 256)

            End While

        Catch ex As Exception

            ' Something went wrong...
            SaveToDisk = False

        Finally
            ' Close the stuff...
            If LeaveMemoryStreamOpen = False Then
                If MemoryStream IsNot Nothing Then MemoryStream.Close()
            End If

            If FileStream IsNot Nothing Then FileStream.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns a copy of the whole stream from position 0. Exceptions are swallowed, so the result
    ''' can be Nothing or partly filled, and an empty stream gives an empty array.
    ''' </summary>
    Public Function ByteArrayFromMemoryStream(ByVal MemoryStream As IO.MemoryStream, Optional ByVal LeaveMemoryStreamOpen As Boolean = False) As Byte()

        Dim Length As Integer
        Dim Buffer() As Byte = Nothing

        Try
            Length = CInt(MemoryStream.Length)
            ReDim Buffer(Length - 1)
            MemoryStream.Position = 0
            MemoryStream.Read(Buffer, 0, Length)
        Catch ex As Exception
        Finally
            If LeaveMemoryStreamOpen = False Then
                If MemoryStream IsNot Nothing Then MemoryStream.Close()
            End If
        End Try

        Return Buffer

    End Function

    ''' <summary>
    ''' Returns the file's bytes, or Nothing when the file cannot be opened.
    ''' </summary>
    Public Function ByteArrayFromDisk(ByVal Path As String) As Byte()
        Dim fs As IO.FileStream

        ByteArrayFromDisk = Nothing
        fs = FileStreamFromDisk(Path)
        If fs IsNot Nothing Then
            ByteArrayFromDisk = ByteArrayFromFileStream(fs)
            If fs IsNot Nothing Then fs.Close()
        End If

    End Function

    ''' <summary>
    ''' IO.File.Open with only a mode opens for read and write with no sharing, so a read-only or
    ''' locked file fails here. The exception is swallowed and Nothing is returned.
    ''' </summary>
    Private Function FileStreamFromDisk(ByVal Path As String) As IO.FileStream
        Dim fs As IO.FileStream = Nothing

        Try

            fs = IO.File.Open(Path, IO.FileMode.Open)

        Catch ex As Exception

        End Try

        Return fs

    End Function

    ''' <summary>
    ''' Reads the whole file in one call into a buffer sized to its length, and closes the stream
    ''' unless asked not to. Errors return whatever buffer exists at that point.
    ''' </summary>
    Private Function ByteArrayFromFileStream(ByVal FileStream As IO.FileStream, Optional ByVal LeaveFileStreamOpen As Boolean = False) As Byte()

        Dim Length As Integer
        Dim Buffer() As Byte = Nothing


        Try
            Length = CInt(FileStream.Length)
            ReDim Buffer(Length - 1)
            FileStream.Read(Buffer, 0, Length)
        Catch ex As Exception
        Finally

            If LeaveFileStreamOpen = False Then
                If FileStream IsNot Nothing Then FileStream.Close()
            End If

        End Try

        Return Buffer

    End Function
End Class

''' <summary>
''' The gender/class byte that LoadChar reads at locGender (7 = "Warrior", 9 = "Sorceress").
''' </summary>
Public Enum GenderEnum
    ''' <summary>
    ''' The value also equals the number of characters in the class name that LoadChar reads right
    ''' after this byte, and that is how the class name read is sized.
    ''' </summary>
    Male = 7
    Female = 9
End Enum
