''' <summary>
''' Builds the editor's fixed lookup tables and stores them all in fields of Form1; this class holds
''' no state of its own. BuildNames sizes and fills the monster and object name lists for the two
''' worlds (the D and C sets), a group number for each object, and a name and argument text for each
''' of the 60 script opcodes. BuildLLNames fills the 16 terrain labels and tile pictures, and
''' BuildMonImgXRef maps each monster index to a picture slot; both take isClouds to pick which set
''' is written. BuildNames and BuildMonImgXRef create their arrays with ReDim, but BuildLLNames
''' writes into toolStripNames and picsLL as they already stand, so those two must be allocated
''' before it runs. The tables line up with each other only by index, and a change of world shows up
''' only after BuildLLNames and BuildMonImgXRef are called again with the new flag.
''' </summary>
Public Class ConstsMOB

    ''' <summary>
    ''' Fills every name table and the script opcode table. The ReDims below discard whatever the
    ''' arrays held, so calling this again resets all of them. The array index is the lookup key for
    ''' each entry, so entries must not be reordered or removed. Unknown ones hold "[??]" so that
    ''' later entries keep their positions.
    ''' </summary>
    Public Shared Sub BuildNames()
        ' Used only as the counter of the two For loops below; every other assignment in this
        ' method uses a literal index.
        Dim a As Int32

        ' A VB upper bound of 94 gives 95 slots (0 to 94). Each bound equals the last index
        ' assigned below, so adding an entry means raising the bound too; otherwise the assignment
        ' throws IndexOutOfRangeException.
        ReDim Form1.MOBNames.monNameD(94)
        ' Raising this bound also means raising the clouds bound of 89 in BuildMonImgXRef.
        ' Otherwise aryMonImgXRef has no slot for the new monster, and reading its picture index
        ' throws IndexOutOfRangeException.
        ReDim Form1.MOBNames.monNameC(89)

        ' objNameD and objLookD are parallel arrays: one index gives both an object's name and its
        ' group. Their bounds have to stay equal, here 67 for 68 slots each.
        ReDim Form1.MOBNames.objNameD(67)
        ReDim Form1.MOBNames.objLookD(67)

        ' The C pair is parallel in the same way, with 121 slots each. The highest group entry set
        ' below is objLookC(118), so this bound cannot drop under 118.
        ReDim Form1.MOBNames.objNameC(120)
        ReDim Form1.MOBNames.objLookC(120)

        ' 60 opcode entries, 0 to 59. The name pass and the argument pass below must both cover
        ' this same range.
        ReDim Form1.evtOpCodeLookup(59)

        ' Clears objLookD so that every object not listed below falls into group 0.
        For a = 0 To Form1.MOBNames.objLookD.Length - 1
            ' After the ReDim above, Length is 68, so a runs from 0 to 67. Because the loop reads
            ' Length instead of a literal, it follows any change to the bound. The assignments
            ' that follow overwrite 17 of these zeros, which leaves 51 D objects in group 0.
            Form1.MOBNames.objLookD(a) = 0
        Next a
        ' Group numbers are written partly in hex: &HB is 11, &HC 12, &HD 13 and &HE 14.
        Form1.MOBNames.objLookD(47) = 1
        Form1.MOBNames.objLookD(45) = 2
        Form1.MOBNames.objLookD(48) = 8
        ' Well (54) gets 16 and Fort (24) gets 17, both written in decimal. These are the highest
        ' group values in either table, and no C object has them.
        Form1.MOBNames.objLookD(54) = 16
        Form1.MOBNames.objLookD(24) = 17
        ' Cave (darkside) at 30 gets 12, the same value the C table gives to Mine at 100.
        Form1.MOBNames.objLookD(30) = &HC
        ' Group values are not unique. Shrine (37) and Stone Alter (66) are both 13, and Pyramid
        ' (34) and Pyramid (broke) (65) are both 7.
        Form1.MOBNames.objLookD(37) = &HD
        Form1.MOBNames.objLookD(66) = &HD
        Form1.MOBNames.objLookD(25) = 4
        Form1.MOBNames.objLookD(12) = 5
        ' Spaceship (39) is the only object in either table with group 14. No D object gets 10 or
        ' 15, and 15 appears in neither table.
        Form1.MOBNames.objLookD(39) = &HE
        Form1.MOBNames.objLookD(28) = &HB
        ' Cave (clouds) at 13 gets 3, a value the C table never uses.
        Form1.MOBNames.objLookD(13) = 3
        Form1.MOBNames.objLookD(34) = 7
        Form1.MOBNames.objLookD(65) = 7
        Form1.MOBNames.objLookD(21) = 9
        Form1.MOBNames.objLookD(53) = 6

        For a = 0 To Form1.MOBNames.objLookC.Length - 1
            Form1.MOBNames.objNameC(a) = 0
        Next a
        ' Castle (85) and Castle (broke) (118) share group 5, and Shrine (103) and Stonehenge
        ' (112) share &HD (13).
        Form1.MOBNames.objLookC(9) = 2
        ' Wagon is 53 in the D list and 51 here, and gets group 6 in both. Tower, Tent, Town, Hut,
        ' Castle, Pool, Shrine, Pyramid and Dungeon follow the same pattern, so a group number
        ' stays with the kind of object across both lists even though its index changes. For
        ' example, Tower is 47 in D and 113 in C, and both are group 1.
        Form1.MOBNames.objLookC(51) = 6
        Form1.MOBNames.objLookC(52) = &HB
        Form1.MOBNames.objLookC(85) = 5
        Form1.MOBNames.objLookC(118) = 5
        Form1.MOBNames.objLookC(100) = &HC
        Form1.MOBNames.objLookC(102) = 4
        Form1.MOBNames.objLookC(103) = &HD
        Form1.MOBNames.objLookC(105) = 7
        Form1.MOBNames.objLookC(106) = 8
        Form1.MOBNames.objLookC(107) = 9
        Form1.MOBNames.objLookC(112) = &HD
        Form1.MOBNames.objLookC(113) = 1
        ' Lion-Girl (114) gets 10, a value no D object has. All 14 group entries set for the C
        ' table fall between 1 and 13.
        Form1.MOBNames.objLookC(114) = &HA

        'monster names
        Form1.MOBNames.monNameD(0) = "(DO NOT USE)"
        ' The D list keeps index 0 as a "(DO NOT USE)" placeholder, so its real names start at 1.
        Form1.MOBNames.monNameD(1) = "Whirlwind"
        Form1.MOBNames.monNameD(2) = "Annihilator"
        Form1.MOBNames.monNameD(3) = "Autobot"
        Form1.MOBNames.monNameD(4) = "Sewer Stalker"
        Form1.MOBNames.monNameD(5) = "Armadillo"
        Form1.MOBNames.monNameD(6) = "Barbarian"
        Form1.MOBNames.monNameD(7) = "Electrapede"
        Form1.MOBNames.monNameD(8) = "Cleric of Mok"
        Form1.MOBNames.monNameD(9) = "Mok Heretic"
        Form1.MOBNames.monNameD(10) = "Mantis Ant"
        Form1.MOBNames.monNameD(11) = "Cloud Dragon"
        Form1.MOBNames.monNameD(12) = "Phase Dragon"
        Form1.MOBNames.monNameD(13) = "Green Dragon"
        Form1.MOBNames.monNameD(14) = "Energy Dragon"
        Form1.MOBNames.monNameD(15) = "Dragon Mummy"
        Form1.MOBNames.monNameD(16) = "Scraps"
        Form1.MOBNames.monNameD(17) = "Earth Blaster"
        Form1.MOBNames.monNameD(18) = "Beholder Bat"
        Form1.MOBNames.monNameD(19) = "Fire Blower"
        Form1.MOBNames.monNameD(20) = "Hell Hornet"
        Form1.MOBNames.monNameD(21) = "Gargoyle"
        Form1.MOBNames.monNameD(22) = "Giant"
        ' Goblin is 23 here but 5 in monNameC. A monster index therefore only means something
        ' together with the list it came from.
        Form1.MOBNames.monNameD(23) = "Goblin"
        Form1.MOBNames.monNameD(24) = "Onyx Golem"
        Form1.MOBNames.monNameD(25) = "Gremlin"
        Form1.MOBNames.monNameD(26) = "Gremlin Guard"
        Form1.MOBNames.monNameD(27) = "Griffin"
        Form1.MOBNames.monNameD(28) = "Gamma Gazer"
        Form1.MOBNames.monNameD(29) = "Iguanasaurus"
        Form1.MOBNames.monNameD(30) = "Slayer Knight"
        Form1.MOBNames.monNameD(31) = "Death Knight"
        Form1.MOBNames.monNameD(32) = "Lava Dweller"
        Form1.MOBNames.monNameD(33) = "Lava Roach"
        Form1.MOBNames.monNameD(34) = "Power Lich"
        Form1.MOBNames.monNameD(35) = "Mystic Mage"
        Form1.MOBNames.monNameD(36) = "Magic Mage"
        Form1.MOBNames.monNameD(37) = "Minotaur"
        Form1.MOBNames.monNameD(38) = "Gorgon"
        Form1.MOBNames.monNameD(39) = "Higher Mummy"
        Form1.MOBNames.monNameD(40) = "Orc Guard"
        Form1.MOBNames.monNameD(41) = "Octopod"
        Form1.MOBNames.monNameD(42) = "Ogre"
        Form1.MOBNames.monNameD(43) = "Orc Shaman"
        Form1.MOBNames.monNameD(44) = "Sabertooth"
        Form1.MOBNames.monNameD(45) = "Sand Flower"
        Form1.MOBNames.monNameD(46) = "Killer Cobra"
        Form1.MOBNames.monNameD(47) = "Sewer Rat"
        Form1.MOBNames.monNameD(48) = "Sewer Slug"
        Form1.MOBNames.monNameD(49) = "Skeletal Lich"
        Form1.MOBNames.monNameD(50) = "Enchantress"
        Form1.MOBNames.monNameD(51) = "Sorceress"
        Form1.MOBNames.monNameD(52) = "Arachnoid"
        Form1.MOBNames.monNameD(53) = "Medusa Sprite"
        Form1.MOBNames.monNameD(54) = "Rogue"
        Form1.MOBNames.monNameD(55) = "Thief"
        Form1.MOBNames.monNameD(56) = "Troll Grunt"
        Form1.MOBNames.monNameD(57) = "Vampire"
        Form1.MOBNames.monNameD(58) = "Vampire Lord"
        Form1.MOBNames.monNameD(59) = "Vulture Roc"
        Form1.MOBNames.monNameD(60) = "Sewer Hag"
        Form1.MOBNames.monNameD(61) = "Tidal Terror"
        Form1.MOBNames.monNameD(62) = "Witch"
        Form1.MOBNames.monNameD(63) = "Coven Leader"
        Form1.MOBNames.monNameD(64) = "Master Wizard"
        Form1.MOBNames.monNameD(65) = "Wizard"
        Form1.MOBNames.monNameD(66) = "Dark Wolf"
        Form1.MOBNames.monNameD(67) = "Screamer"
        Form1.MOBNames.monNameD(68) = "Cult Leader"
        Form1.MOBNames.monNameD(69) = "Mega Dragon"
        Form1.MOBNames.monNameD(70) = "Gettlewaithe"
        Form1.MOBNames.monNameD(71) = "Doom Knight"
        Form1.MOBNames.monNameD(72) = "Sandro"
        Form1.MOBNames.monNameD(73) = "Mega Mage"
        Form1.MOBNames.monNameD(74) = "Orc Elite"
        Form1.MOBNames.monNameD(75) = "Shaalth"
        Form1.MOBNames.monNameD(76) = "Rooka"
        Form1.MOBNames.monNameD(77) = "Morgana"
        Form1.MOBNames.monNameD(78) = "Master Thief"
        Form1.MOBNames.monNameD(79) = "Royal Vampire"
        Form1.MOBNames.monNameD(80) = "Ct. Blackfang"
        Form1.MOBNames.monNameD(81) = "Troll Guard"
        Form1.MOBNames.monNameD(82) = "Troll Chief"
        Form1.MOBNames.monNameD(83) = "Hobstadt"
        Form1.MOBNames.monNameD(84) = "Graalg"
        Form1.MOBNames.monNameD(85) = "Vampire King"
        Form1.MOBNames.monNameD(86) = "Valio"
        Form1.MOBNames.monNameD(87) = "Sky Golem"
        Form1.MOBNames.monNameD(88) = "Gurodel"
        Form1.MOBNames.monNameD(89) = "Yog"
        Form1.MOBNames.monNameD(90) = "Sharla"
        Form1.MOBNames.monNameD(91) = "Ghost Mummy"
        Form1.MOBNames.monNameD(92) = "Phase Mummy"
        Form1.MOBNames.monNameD(93) = "Xenoc"
        ' Barkman fills index 94, the ReDim bound, so the D list holds 94 usable names after the
        ' placeholder at 0. The non-clouds branch of BuildMonImgXRef also ends at 94.
        Form1.MOBNames.monNameD(94) = "Barkman"

        ' The C list has a real monster at 0 and ends at 89, matching ReDim monNameC(89).
        Form1.MOBNames.monNameC(0) = "Slime"
        Form1.MOBNames.monNameC(1) = "Giant Bat"
        Form1.MOBNames.monNameC(2) = "Doom Bug"
        Form1.MOBNames.monNameC(3) = "Giant Snake"
        Form1.MOBNames.monNameC(4) = "Giant Spider"
        Form1.MOBNames.monNameC(5) = "Goblin"
        Form1.MOBNames.monNameC(6) = "Orc"
        Form1.MOBNames.monNameC(7) = "Mad Dwarf"
        Form1.MOBNames.monNameC(8) = "Skeleton"
        Form1.MOBNames.monNameC(9) = "Zombie"
        Form1.MOBNames.monNameC(10) = "Mad Fool"
        Form1.MOBNames.monNameC(11) = "Tiger Mole"
        Form1.MOBNames.monNameC(12) = "Insane Begger"
        Form1.MOBNames.monNameC(13) = "Giant Toad"
        Form1.MOBNames.monNameC(14) = "Wicked Witch"
        Form1.MOBNames.monNameC(15) = "Insect Swarm"
        Form1.MOBNames.monNameC(16) = "Bat Queen"
        Form1.MOBNames.monNameC(17) = "Cleric of Yak"
        Form1.MOBNames.monNameC(18) = "Robber"
        Form1.MOBNames.monNameC(19) = "Giant Scorpion"
        Form1.MOBNames.monNameC(20) = "Harpy"
        Form1.MOBNames.monNameC(21) = "Guardian"
        Form1.MOBNames.monNameC(22) = "Killer Sprite"
        Form1.MOBNames.monNameC(23) = "Stingers"
        Form1.MOBNames.monNameC(24) = "Ninja"
        Form1.MOBNames.monNameC(25) = "Yak Priest"
        Form1.MOBNames.monNameC(26) = "Flying Feet"
        Form1.MOBNames.monNameC(27) = "Ghoul"
        Form1.MOBNames.monNameC(28) = "Water Golem"
        Form1.MOBNames.monNameC(29) = "Jouster"
        Form1.MOBNames.monNameC(30) = "Snake Man"
        Form1.MOBNames.monNameC(31) = "Sorceress"
        Form1.MOBNames.monNameC(32) = "Ogre"
        Form1.MOBNames.monNameC(33) = "Tomb Guard"
        Form1.MOBNames.monNameC(34) = "Swamp Thing"
        Form1.MOBNames.monNameC(35) = "Evil Ranger"
        Form1.MOBNames.monNameC(36) = "Snow Beast"
        Form1.MOBNames.monNameC(37) = "Sand Golem"
        Form1.MOBNames.monNameC(38) = "Yang Knight"
        Form1.MOBNames.monNameC(39) = "Werewolf"
        Form1.MOBNames.monNameC(40) = "Mummy"
        Form1.MOBNames.monNameC(41) = "Yak Lich"
        Form1.MOBNames.monNameC(42) = "Wizard"
        Form1.MOBNames.monNameC(43) = "Evil Archer"
        Form1.MOBNames.monNameC(44) = "Wood Golem"
        ' Barbarian is 45 here and 6 in monNameD. Other names found in both lists under different
        ' indexes include Gargoyle (47 and 21), Ogre (32 and 42), Sorceress (31 and 51), Wizard
        ' (42 and 65) and Cult Leader (85 and 68).
        Form1.MOBNames.monNameC(45) = "Barbarian"
        Form1.MOBNames.monNameC(46) = "Castle Guard"
        Form1.MOBNames.monNameC(47) = "Gargoyle"
        Form1.MOBNames.monNameC(48) = "Gnome Vampire"
        Form1.MOBNames.monNameC(49) = "Carnage Hand"
        Form1.MOBNames.monNameC(50) = "Sorcerer"
        Form1.MOBNames.monNameC(51) = "Tomb Terror"
        Form1.MOBNames.monNameC(52) = "Earth Golem"
        Form1.MOBNames.monNameC(53) = "Ice Troll"
        Form1.MOBNames.monNameC(54) = "Guardian Asp"
        Form1.MOBNames.monNameC(55) = "Stone Golem"
        Form1.MOBNames.monNameC(56) = "Sand Worm"
        Form1.MOBNames.monNameC(57) = "Cyclops"
        Form1.MOBNames.monNameC(58) = "Iron Golem"
        Form1.MOBNames.monNameC(59) = "Water Dragon"
        Form1.MOBNames.monNameC(60) = "Cloud Golem"
        Form1.MOBNames.monNameC(61) = "Acid Dragon"
        Form1.MOBNames.monNameC(62) = "Xeen's Guard"
        Form1.MOBNames.monNameC(63) = "Darzog Clone"
        Form1.MOBNames.monNameC(64) = "Demon"
        Form1.MOBNames.monNameC(65) = "Lava Golem"
        Form1.MOBNames.monNameC(66) = "Roc"
        Form1.MOBNames.monNameC(67) = "Diamond Golem"
        Form1.MOBNames.monNameC(68) = "Fire Dragon"
        Form1.MOBNames.monNameC(69) = "Frost Dragon"
        Form1.MOBNames.monNameC(70) = "Devil"
        Form1.MOBNames.monNameC(71) = "Great Hydra"
        Form1.MOBNames.monNameC(72) = "Dragon King"
        Form1.MOBNames.monNameC(73) = "Breeder Slime"
        Form1.MOBNames.monNameC(74) = "Clan Sargent"
        Form1.MOBNames.monNameC(75) = "Clan King"
        Form1.MOBNames.monNameC(76) = "Head Witch"
        Form1.MOBNames.monNameC(77) = "Spirit Bones"
        Form1.MOBNames.monNameC(78) = "Polter-Fool"
        Form1.MOBNames.monNameC(79) = "Ghost Rider"
        Form1.MOBNames.monNameC(80) = "Robber Boss"
        Form1.MOBNames.monNameC(81) = "Harpy Queen"
        Form1.MOBNames.monNameC(82) = "Captain Yang"
        Form1.MOBNames.monNameC(83) = "Yak Master"
        Form1.MOBNames.monNameC(84) = "King's Guard"
        Form1.MOBNames.monNameC(85) = "Cult Leader"
        Form1.MOBNames.monNameC(86) = "Count Draco"
        Form1.MOBNames.monNameC(87) = "Darzog"
        Form1.MOBNames.monNameC(88) = "Xeen's Pet"
        Form1.MOBNames.monNameC(89) = "Lord Xeen"

        'object names
        Form1.MOBNames.objNameD(0) = "[??]"
        ' Object names are not unique, for example Rock at 44 and 58. The index, not the text,
        ' identifies the object.
        Form1.MOBNames.objNameD(1) = "Table"
        ' Object indexes serve directly as array positions. Indexes 1 to 67 carry names, and 0 is
        ' the first of three "[??]" placeholders in this list; the other two are 23 and 52.
        Form1.MOBNames.objNameD(2) = "Barrel (closed)"
        Form1.MOBNames.objNameD(3) = "Barrel (open)"
        Form1.MOBNames.objNameD(4) = "Stone bench"
        Form1.MOBNames.objNameD(5) = "Boat"
        Form1.MOBNames.objNameD(6) = "Bones"
        Form1.MOBNames.objNameD(7) = "Message Bottle"
        Form1.MOBNames.objNameD(8) = "Pot"
        Form1.MOBNames.objNameD(9) = "Cage (person)"
        Form1.MOBNames.objNameD(10) = "Cage (empty)"
        Form1.MOBNames.objNameD(11) = "Campfire"
        Form1.MOBNames.objNameD(12) = "Castle"
        Form1.MOBNames.objNameD(13) = "Cave (clouds)"
        Form1.MOBNames.objNameD(14) = "Skull Lamp"
        ' Open and closed states are separate entries, each with its own index: Chest is 15 and
        ' 16, Box is 18 and 19, and Barrel is 2 and 3.
        Form1.MOBNames.objNameD(15) = "Chest (closed)"
        Form1.MOBNames.objNameD(16) = "Chest (open)"
        Form1.MOBNames.objNameD(17) = "Webs"
        Form1.MOBNames.objNameD(18) = "Box (closed)"
        Form1.MOBNames.objNameD(19) = "Box (open)"
        Form1.MOBNames.objNameD(20) = "Desk"
        Form1.MOBNames.objNameD(21) = "Dungeon"
        Form1.MOBNames.objNameD(22) = "Grate"
        Form1.MOBNames.objNameD(23) = "[??]"
        Form1.MOBNames.objNameD(24) = "Fort"
        Form1.MOBNames.objNameD(25) = "Pool"
        Form1.MOBNames.objNameD(26) = "Monkey Fountain (jewel)"
        Form1.MOBNames.objNameD(27) = "Monkey Fountain"
        Form1.MOBNames.objNameD(28) = "Hut"
        Form1.MOBNames.objNameD(29) = "Stone Man"
        Form1.MOBNames.objNameD(30) = "Cave (darkside)"
        Form1.MOBNames.objNameD(31) = "Big Melons"
        Form1.MOBNames.objNameD(32) = "Bed (royalty)"
        Form1.MOBNames.objNameD(33) = "Bed (peasant)"
        Form1.MOBNames.objNameD(34) = "Pyramid"
        Form1.MOBNames.objNameD(35) = "Garbage"
        Form1.MOBNames.objNameD(36) = "Scarecrow"
        Form1.MOBNames.objNameD(37) = "Shrine"
        Form1.MOBNames.objNameD(38) = "Sign"
        Form1.MOBNames.objNameD(39) = "Spaceship"
        Form1.MOBNames.objNameD(40) = "Statue"
        Form1.MOBNames.objNameD(41) = "Coffin closed)"
        Form1.MOBNames.objNameD(42) = "Coffin (open)"
        Form1.MOBNames.objNameD(43) = "Sundial"
        Form1.MOBNames.objNameD(44) = "Rock"
        Form1.MOBNames.objNameD(45) = "Tent"
        Form1.MOBNames.objNameD(46) = "Stone Chair"
        Form1.MOBNames.objNameD(47) = "Tower"
        Form1.MOBNames.objNameD(48) = "Town"
        Form1.MOBNames.objNameD(49) = "Gold pile"
        Form1.MOBNames.objNameD(50) = "Tree house"
        Form1.MOBNames.objNameD(51) = "Trees (indoor)"
        Form1.MOBNames.objNameD(52) = "[??]"
        Form1.MOBNames.objNameD(53) = "Wagon"
        Form1.MOBNames.objNameD(54) = "Well"
        Form1.MOBNames.objNameD(55) = "Wild Water"
        Form1.MOBNames.objNameD(56) = "Woodpile"
        Form1.MOBNames.objNameD(57) = "Chest (empty)"
        Form1.MOBNames.objNameD(58) = "Rock"
        Form1.MOBNames.objNameD(59) = "Genie Lamp"
        Form1.MOBNames.objNameD(60) = "Ceiling Trap"
        Form1.MOBNames.objNameD(61) = "Hole"
        Form1.MOBNames.objNameD(62) = "Floor Trap 1"
        Form1.MOBNames.objNameD(63) = "Floor Trap 2"
        Form1.MOBNames.objNameD(64) = "Staff Handle"
        Form1.MOBNames.objNameD(65) = "Pyramid (broke)"
        Form1.MOBNames.objNameD(66) = "Stone Alter"
        ' Great Pyramid fills index 67, the last slot of both objNameD and objLookD. No group is
        ' assigned to it above, so its objLookD entry keeps the 0 written by the clearing loop.
        Form1.MOBNames.objNameD(67) = "Great Pyramid"

        ' This list has duplicates too: Statue at 37 and 117, Pool at 41 and 102, Floor Trap 2 at
        ' 69 and 89, and Box (open) at 95 and 120.
        Form1.MOBNames.objNameC(0) = "Bed (royalty)"
        ' Index 0 is a named object in this list, whereas objNameD(0) is a placeholder.
        Form1.MOBNames.objNameC(1) = "Table"
        Form1.MOBNames.objNameC(2) = "Bench (wood)"
        Form1.MOBNames.objNameC(3) = "Bed (peasant)"
        Form1.MOBNames.objNameC(4) = "Display Case"
        Form1.MOBNames.objNameC(5) = "Desk"
        Form1.MOBNames.objNameC(6) = "Box (closed)"
        Form1.MOBNames.objNameC(7) = "Garbage"
        Form1.MOBNames.objNameC(8) = "Mirror"
        Form1.MOBNames.objNameC(9) = "Tent"
        Form1.MOBNames.objNameC(10) = "Tree (indoor)"
        Form1.MOBNames.objNameC(11) = "Desk 2"
        Form1.MOBNames.objNameC(12) = "Wishing Well"
        Form1.MOBNames.objNameC(13) = "Coffin"
        Form1.MOBNames.objNameC(14) = "Gravestone"
        Form1.MOBNames.objNameC(15) = "Sundial"
        Form1.MOBNames.objNameC(16) = "Chest (closed)"
        Form1.MOBNames.objNameC(17) = "Pedestal"
        Form1.MOBNames.objNameC(18) = "Pedestal (gems)"
        Form1.MOBNames.objNameC(19) = "Bed (straw)"
        Form1.MOBNames.objNameC(20) = "Dressing Room"
        Form1.MOBNames.objNameC(21) = "Pedestal (red)"
        Form1.MOBNames.objNameC(22) = "Pedestal (blue)"
        Form1.MOBNames.objNameC(23) = "Gong"
        Form1.MOBNames.objNameC(24) = "Orb"
        Form1.MOBNames.objNameC(25) = "Bottle (broken)"
        Form1.MOBNames.objNameC(26) = "Bones"
        Form1.MOBNames.objNameC(27) = "Rubble"
        Form1.MOBNames.objNameC(28) = "Barrel"
        ' The C list has 16 "[??]" placeholders among its 121 entries, against 3 of 68 in the D
        ' list. Each one still takes up its index so that the names after it keep their positions.
        Form1.MOBNames.objNameC(29) = "[??]"
        Form1.MOBNames.objNameC(30) = "Web"
        Form1.MOBNames.objNameC(31) = "Throne (small)"
        Form1.MOBNames.objNameC(32) = "Cauldron"
        Form1.MOBNames.objNameC(33) = "Laundry (dirty)"
        Form1.MOBNames.objNameC(34) = "Cage"
        Form1.MOBNames.objNameC(35) = "Cage (empty)"
        Form1.MOBNames.objNameC(36) = "Crystal"
        Form1.MOBNames.objNameC(37) = "Statue"
        Form1.MOBNames.objNameC(38) = "Hand-Sword"
        Form1.MOBNames.objNameC(39) = "[??]"
        Form1.MOBNames.objNameC(40) = "Table (glowing)"
        Form1.MOBNames.objNameC(41) = "Pool"
        Form1.MOBNames.objNameC(42) = "Hole"
        Form1.MOBNames.objNameC(43) = "[??]"
        Form1.MOBNames.objNameC(44) = "Woodpile"
        Form1.MOBNames.objNameC(45) = "Chair"
        Form1.MOBNames.objNameC(46) = "Pedestal (sword)"
        Form1.MOBNames.objNameC(47) = "Stool"
        Form1.MOBNames.objNameC(48) = "[??]"
        Form1.MOBNames.objNameC(49) = "Mannequin"
        Form1.MOBNames.objNameC(50) = "[??]"
        Form1.MOBNames.objNameC(51) = "Wagon"
        Form1.MOBNames.objNameC(52) = "Hut"
        Form1.MOBNames.objNameC(53) = "Box"
        Form1.MOBNames.objNameC(54) = "Sign"
        Form1.MOBNames.objNameC(55) = "Whirlpool"
        Form1.MOBNames.objNameC(56) = "Ceiling Candle"
        Form1.MOBNames.objNameC(57) = "Stocks"
        Form1.MOBNames.objNameC(58) = "Iron Maiden"
        Form1.MOBNames.objNameC(59) = "[??]"
        Form1.MOBNames.objNameC(60) = "[??]"
        Form1.MOBNames.objNameC(61) = "Pail"
        Form1.MOBNames.objNameC(62) = "Chest (open)"
        Form1.MOBNames.objNameC(63) = "Guillotine"
        Form1.MOBNames.objNameC(64) = "Swinging Axe"
        Form1.MOBNames.objNameC(65) = "Coffin (stone)"
        Form1.MOBNames.objNameC(66) = "Floor Glimmer"
        Form1.MOBNames.objNameC(67) = "Floor Trap 1"
        Form1.MOBNames.objNameC(68) = "Pedestal (map)"
        Form1.MOBNames.objNameC(69) = "Floor Trap 2"
        Form1.MOBNames.objNameC(70) = "[??]"
        Form1.MOBNames.objNameC(71) = "Ceiling Trap"
        Form1.MOBNames.objNameC(72) = "Cork"
        Form1.MOBNames.objNameC(73) = "Floor Box"
        Form1.MOBNames.objNameC(74) = "[??]"
        Form1.MOBNames.objNameC(75) = "[??]"
        Form1.MOBNames.objNameC(76) = "Hand-Shield"
        Form1.MOBNames.objNameC(77) = "[??]"
        Form1.MOBNames.objNameC(78) = "Hand-Bow"
        Form1.MOBNames.objNameC(79) = "Drum"
        Form1.MOBNames.objNameC(80) = "Box (stone)"
        Form1.MOBNames.objNameC(81) = "Stone (glowing)"
        Form1.MOBNames.objNameC(82) = "Grate"
        Form1.MOBNames.objNameC(83) = "Hold-Ladder"
        Form1.MOBNames.objNameC(84) = "Table 2"
        ' Castle sits at 85, the same index that receives group 5 in objLookC above. Name and
        ' group are tied together only by this shared index.
        Form1.MOBNames.objNameC(85) = "Castle"
        Form1.MOBNames.objNameC(86) = "[??]"
        Form1.MOBNames.objNameC(87) = "Fence (electric)"
        Form1.MOBNames.objNameC(88) = "Fence (cold)"
        Form1.MOBNames.objNameC(89) = "Floor Trap 2"
        Form1.MOBNames.objNameC(90) = "Candle (snake)"
        Form1.MOBNames.objNameC(91) = "Gold pile"
        Form1.MOBNames.objNameC(92) = "Water Puddle"
        Form1.MOBNames.objNameC(93) = "Pedestal (green book)"
        Form1.MOBNames.objNameC(94) = "Cup (face)"
        Form1.MOBNames.objNameC(95) = "Box (open)"
        Form1.MOBNames.objNameC(96) = "Bubbles"
        Form1.MOBNames.objNameC(97) = "[??]"
        Form1.MOBNames.objNameC(98) = "[??]"
        Form1.MOBNames.objNameC(99) = "[??]"
        Form1.MOBNames.objNameC(100) = "Mine"
        Form1.MOBNames.objNameC(101) = "Satellite Dish"
        Form1.MOBNames.objNameC(102) = "Pool"
        Form1.MOBNames.objNameC(103) = "Shrine"
        Form1.MOBNames.objNameC(104) = "Bonfire"
        Form1.MOBNames.objNameC(105) = "Pyramid"
        Form1.MOBNames.objNameC(106) = "Town"
        Form1.MOBNames.objNameC(107) = "Dungeon"
        Form1.MOBNames.objNameC(108) = "[??]"
        Form1.MOBNames.objNameC(109) = "Message Bottle"
        Form1.MOBNames.objNameC(110) = "Scepter"
        Form1.MOBNames.objNameC(111) = "Weed"
        Form1.MOBNames.objNameC(112) = "Stonehenge"
        Form1.MOBNames.objNameC(113) = "Tower"
        Form1.MOBNames.objNameC(114) = "Lion-Girl"
        Form1.MOBNames.objNameC(115) = "Coffin (wood/open)"
        Form1.MOBNames.objNameC(116) = "Coffin (stone/open)"
        Form1.MOBNames.objNameC(117) = "Statue"
        Form1.MOBNames.objNameC(118) = "Castle (broke)"
        Form1.MOBNames.objNameC(119) = "Hatch (open)"
        ' Box (open) fills index 120, the last slot of ReDim objNameC(120). No group is assigned
        ' to 120 above.
        Form1.MOBNames.objNameC(120) = "Box (open)"

        'build out EVnt details
        With Form1.evtOpCodeLookup(0)
            ' Several opcodes share a display name: If at 7 to 9, TakeOrGive at 11, 27, 28 and 37,
            ' NoAction at 12 and 46, and ConfirmWord at 20 and 54. Anything that needs to tell
            ' opcodes apart must use the index, not the name.
            .name = "Display0x01"
        End With
        ' Each block in this first pass sets only .name. The second pass further down sets
        ' .arguments at the same index, so an opcode entry is complete only once both passes have
        ' run.
        With Form1.evtOpCodeLookup(1)
            .name = "DoorTextSml"
        End With
        With Form1.evtOpCodeLookup(2)
            .name = "DoorTextLrg"
        End With
        With Form1.evtOpCodeLookup(3)
            .name = "SignText"
        End With
        With Form1.evtOpCodeLookup(4)
            .name = "NPC"
        End With
        With Form1.evtOpCodeLookup(5)
            .name = "PlayFX"
        End With
        With Form1.evtOpCodeLookup(6)
            .name = "TeleportAndExit"
        End With
        With Form1.evtOpCodeLookup(7)
            .name = "If"
        End With
        With Form1.evtOpCodeLookup(8)
            .name = "If"
        End With
        With Form1.evtOpCodeLookup(9)
            .name = "If"
        End With
        With Form1.evtOpCodeLookup(10)
            .name = "MoveObj"
        End With
        With Form1.evtOpCodeLookup(11)
            .name = "TakeOrGive"
        End With
        With Form1.evtOpCodeLookup(12)
            .name = "NoAction"
        End With
        With Form1.evtOpCodeLookup(13)
            .name = "Remove"
        End With
        With Form1.evtOpCodeLookup(14)
            .name = "SetChar"
        End With
        With Form1.evtOpCodeLookup(15)
            .name = "Spawn"
        End With
        With Form1.evtOpCodeLookup(16)
            .name = "DoTownEvent"
        End With
        With Form1.evtOpCodeLookup(17)
            .name = "Exit"
        End With
        With Form1.evtOpCodeLookup(18)
            .name = "AlterMap"
        End With
        With Form1.evtOpCodeLookup(19)
            .name = "GiveExtended"
        End With
        With Form1.evtOpCodeLookup(20)
            .name = "ConfirmWord"
        End With
        With Form1.evtOpCodeLookup(21)
            .name = "Damage"
        End With
        With Form1.evtOpCodeLookup(22)
            ' JumpRnd (22) and GotoRandom (55) get different argument texts below. Opcode 22 takes
            ' a max, a comparison and one destination, while 55 takes a count followed by that
            ' many line numbers.
            .name = "JumpRnd"
        End With
        With Form1.evtOpCodeLookup(23)
            .name = "AlterEvent"
        End With
        With Form1.evtOpCodeLookup(24)
            .name = "CallEvent"
        End With
        With Form1.evtOpCodeLookup(25)
            .name = "Return"
        End With
        With Form1.evtOpCodeLookup(26)
            .name = "SetVar"
        End With
        With Form1.evtOpCodeLookup(27)
            .name = "TakeOrGive"
        End With
        With Form1.evtOpCodeLookup(28)
            .name = "TakeOrGive"
        End With
        With Form1.evtOpCodeLookup(29)
            .name = "CutsceneEndClouds"
        End With
        With Form1.evtOpCodeLookup(30)
            .name = "TeleportAndContinue"
        End With
        With Form1.evtOpCodeLookup(31)
            .name = "WhoWill"
        End With
        With Form1.evtOpCodeLookup(32)
            .name = "RndDamage"
        End With
        With Form1.evtOpCodeLookup(33)
            .name = "MoveWallObj"
        End With
        With Form1.evtOpCodeLookup(34)
            .name = "AlterCellFlag"
        End With
        With Form1.evtOpCodeLookup(35)
            .name = "AlterHed"
        End With
        With Form1.evtOpCodeLookup(36)
            .name = "DisplayStat"
        End With
        With Form1.evtOpCodeLookup(37)
            .name = "TakeOrGive"
        End With
        With Form1.evtOpCodeLookup(38)
            .name = "SeatTextSml"
        End With
        With Form1.evtOpCodeLookup(39)
            .name = "PlayEventVoc"
        End With
        With Form1.evtOpCodeLookup(40)
            .name = "DisplayBottom"
        End With
        With Form1.evtOpCodeLookup(41)
            .name = "IfMapFlag"
        End With
        With Form1.evtOpCodeLookup(42)
            .name = "SelRndChar"
        End With
        With Form1.evtOpCodeLookup(43)
            .name = "GiveEnchanted"
        End With
        With Form1.evtOpCodeLookup(44)
            .name = "ItemType"
        End With
        With Form1.evtOpCodeLookup(45)
            .name = "MakeNothingHere"
        End With
        With Form1.evtOpCodeLookup(46)
            .name = "NoAction"
        End With
        With Form1.evtOpCodeLookup(47)
            .name = "ChooseNumeric"
        End With
        With Form1.evtOpCodeLookup(48)
            .name = "DisplayBottomTwoLines"
        End With
        With Form1.evtOpCodeLookup(49)
            .name = "DisplayLarge"
        End With
        With Form1.evtOpCodeLookup(50)
            .name = "ExchObj"
        End With
        With Form1.evtOpCodeLookup(51)
            .name = "FallToMap"
        End With
        With Form1.evtOpCodeLookup(52)
            .name = "DisplayMain"
        End With
        With Form1.evtOpCodeLookup(53)
            .name = "Goto"
        End With
        With Form1.evtOpCodeLookup(54)
            .name = "ConfirmWord"
        End With
        With Form1.evtOpCodeLookup(55)
            .name = "GotoRandom"
        End With
        With Form1.evtOpCodeLookup(56)
            .name = "CutsceneEndDarkside"
        End With
        With Form1.evtOpCodeLookup(57)
            .name = "CutsceneEndWorld"
        End With
        With Form1.evtOpCodeLookup(58)
            .name = "FlipWorld"
        End With
        With Form1.evtOpCodeLookup(59)
            .name = "PlayCD"
        End With

        'build out EVNt arguments (ugh!)
        With Form1.evtOpCodeLookup(0)
            ' Argument strings are display text only. "-" marks an opcode with no arguments, and
            ' "byte*n" marks a list sized by the count argument just before it (opcodes 47 and
            ' 55).
            .arguments = "string text"
        End With
        ' Nothing in this file parses the type words in these strings. "unknown" stands as the
        ' entire argument text only at 19, and as an argument name at 15 and 43.
        With Form1.evtOpCodeLookup(1)
            .arguments = "string text"
        End With
        With Form1.evtOpCodeLookup(2)
            .arguments = "string text"
        End With
        With Form1.evtOpCodeLookup(3)
            .arguments = "string text"
        End With
        With Form1.evtOpCodeLookup(4)
            ' This is the only entry whose text marks an argument as optional.
            .arguments = "string name, string conversationText, byte faceNumber, byte confirm, optional lineNumber nextLineNumber"
        End With
        With Form1.evtOpCodeLookup(5)
            .arguments = "byte effectId"
        End With
        With Form1.evtOpCodeLookup(6)
            .arguments = "byte mapId, byte x, byte y"
        End With
        With Form1.evtOpCodeLookup(7)
            ' Opcodes 7, 8 and 9 have identical argument text as well as identical names, so
            ' within this table only their index tells them apart.
            .arguments = "byte comparisonType, itemdata value, lineNumber destination"
        End With
        With Form1.evtOpCodeLookup(8)
            .arguments = "byte comparisonType, itemdata value, lineNumber destination"
        End With
        With Form1.evtOpCodeLookup(9)
            .arguments = "byte comparisonType, itemdata value, lineNumber destination"
        End With
        With Form1.evtOpCodeLookup(10)
            .arguments = "byte objectNumber, byte x, byte y"
        End With
        With Form1.evtOpCodeLookup(11)
            ' Opcode 11 has the same text as opcode 28, while 27 and 37 each differ. The four
            ' TakeOrGive entries therefore carry three distinct argument strings.
            .arguments = "byte takeType, itemdata object1, byte giveType, itemdata object2"
        End With
        With Form1.evtOpCodeLookup(12)
            ' Ten entries use "-": 12, 13, 17, 25, 29, 42, 45, 46, 56 and 57. Both NoAction
            ' opcodes, 12 and 46, are among them.
            .arguments = "-"
        End With
        With Form1.evtOpCodeLookup(13)
            .arguments = "-"
        End With
        With Form1.evtOpCodeLookup(14)
            .arguments = "byte characterIndex"
        End With
        With Form1.evtOpCodeLookup(15)
            .arguments = "byte monsterId, byte x, byte y, byte unknown"
        End With
        With Form1.evtOpCodeLookup(16)
            .arguments = "byte townEventId"
        End With
        With Form1.evtOpCodeLookup(17)
            .arguments = "-"
        End With
        With Form1.evtOpCodeLookup(18)
            .arguments = "byte x, byte y, byte wall, byte value"
        End With
        With Form1.evtOpCodeLookup(19)
            .arguments = "unknown"
        End With
        With Form1.evtOpCodeLookup(20)
            .arguments = "string acceptableWord1, lineNumber destination, string acceptableWord2, string promptText"
        End With
        With Form1.evtOpCodeLookup(21)
            ' Only entries 21, 35 and 59 list a uint16 argument. PlayCD (59) has two of them.
            .arguments = "uint16 amount, byte type"
        End With
        With Form1.evtOpCodeLookup(22)
            .arguments = "byte max, byte comparison, lineNumber destination"
        End With
        With Form1.evtOpCodeLookup(23)
            .arguments = "lineNumber lineNumber, byte newOpcode"
        End With
        With Form1.evtOpCodeLookup(24)
            .arguments = "byte x, byte y, byte facingDirection"
        End With
        With Form1.evtOpCodeLookup(25)
            .arguments = "-"
        End With
        With Form1.evtOpCodeLookup(26)
            ' The type itemdata appears only in the If, SetVar and TakeOrGive entries: 7 to 9, 11,
            ' 26, 27, 28 and 37.
            .arguments = "byte variableId, itemdata newValue"
        End With
        With Form1.evtOpCodeLookup(27)
            .arguments = "byte giveType, itemdata compareValue, byte giveType, itemdata object2"
        End With
        With Form1.evtOpCodeLookup(28)
            .arguments = "byte takeType, itemdata object1, byte giveType, itemdata object2"
        End With
        With Form1.evtOpCodeLookup(29)
            .arguments = "-"
        End With
        With Form1.evtOpCodeLookup(30)
            ' TeleportAndContinue (30) has the same argument text as TeleportAndExit (6). The two
            ' differ only in name and index.
            .arguments = "byte mapId, byte x, byte y"
        End With
        With Form1.evtOpCodeLookup(31)
            .arguments = "byte whatIndex, string descriptionText"
        End With
        With Form1.evtOpCodeLookup(32)
            .arguments = "byte damageType, byte max"
        End With
        With Form1.evtOpCodeLookup(33)
            .arguments = "byte wallObjectNumber, byte x, byte y"
        End With
        With Form1.evtOpCodeLookup(34)
            .arguments = "byte x, byte y, byte newFlagValue"
        End With
        With Form1.evtOpCodeLookup(35)
            .arguments = "uint16 newValue"
        End With
        With Form1.evtOpCodeLookup(36)
            .arguments = "string text"
        End With
        With Form1.evtOpCodeLookup(37)
            .arguments = "byte giveType, itemdata object1, byte giveType, itemdata object2"
        End With
        With Form1.evtOpCodeLookup(38)
            .arguments = "string text"
        End With
        With Form1.evtOpCodeLookup(39)
            .arguments = "byte vocIndex"
        End With
        With Form1.evtOpCodeLookup(40)
            .arguments = "string descriptionText"
        End With
        With Form1.evtOpCodeLookup(41)
            .arguments = "byte monsterId, lineNumber destination"
        End With
        With Form1.evtOpCodeLookup(42)
            .arguments = "-"
        End With
        With Form1.evtOpCodeLookup(43)
            .arguments = "byte itemType, byte baseEnchantment, byte extraEnchantment, byte unknown"
        End With
        With Form1.evtOpCodeLookup(44)
            .arguments = "byte itemType"
        End With
        With Form1.evtOpCodeLookup(45)
            .arguments = "-"
        End With
        With Form1.evtOpCodeLookup(46)
            .arguments = "-"
        End With
        With Form1.evtOpCodeLookup(47)
            .arguments = "byte numberOfOptions, byte*n arrayOfLineNumbers"
        End With
        With Form1.evtOpCodeLookup(48)
            .arguments = "string firstLine, string secondLine"
        End With
        With Form1.evtOpCodeLookup(49)
            .arguments = "string text"
        End With
        With Form1.evtOpCodeLookup(50)
            .arguments = "byte objectNumber1, byte objectNumber2"
        End With
        With Form1.evtOpCodeLookup(51)
            ' FallToMap writes its map argument with the type word "map", while opcodes 6 and 30
            ' use "byte mapId" for the same kind of value.
            .arguments = "map mapId, byte x, byte y, byte fallDamage"
        End With
        With Form1.evtOpCodeLookup(52)
            .arguments = "string text"
        End With
        With Form1.evtOpCodeLookup(53)
            .arguments = "byte c_surface, lineNumber destination"
        End With
        With Form1.evtOpCodeLookup(54)
            ' This ConfirmWord takes a destination for each of its two words, while opcode 20
            ' takes one destination plus a prompt. The two entries share a name but not an
            ' argument layout.
            .arguments = "string acceptableWord1, lineNumber destination1, string acceptableWord2, lineNumber destination2"
        End With
        With Form1.evtOpCodeLookup(55)
            .arguments = "byte numberOfLineNumbers, byte*n arrayOfLineNumbers"
        End With
        With Form1.evtOpCodeLookup(56)
            .arguments = "-"
        End With
        With Form1.evtOpCodeLookup(57)
            .arguments = "-"
        End With
        With Form1.evtOpCodeLookup(58)
            .arguments = "byte sideFlag"
        End With
        With Form1.evtOpCodeLookup(59)
            ' PlayCD fills index 59, the last slot. Adding an opcode needs a larger ReDim bound
            ' and a new entry in both the name pass and this argument pass.
            .arguments = "byte cdTrackNumber, uint16 startFrame, uint16 endFrame"
        End With


    End Sub

    ''' <summary>
    ''' Fills the 16 terrain names and tile pictures. The base set is always written first and the
    ''' isClouds block then overwrites parts of it, so a call with False after a call with True
    ''' restores names 4, 11 and 12 and every picture. toolStripNames and picsLL are not resized
    ''' here, so both need at least 16 slots (0 to 15).
    ''' </summary>
    Public Shared Sub BuildLLNames(Optional isClouds As Boolean = False)
        'set the names
        Form1.toolStripNames(0) = "Water"
        ' Name i and picture i are written at the same index i, so toolStripNames and picsLL pair
        ' up by position for all 16 terrain types.
        Form1.toolStripNames(1) = "Dirt"
        Form1.toolStripNames(2) = "Grass"
        Form1.toolStripNames(3) = "Snow"
        Form1.toolStripNames(4) = "?"
        Form1.toolStripNames(5) = "Lava"
        Form1.toolStripNames(6) = "Sand"
        ' Index 7 keeps "??" in both sets, because the clouds block below does not rename it.
        Form1.toolStripNames(7) = "??"
        Form1.toolStripNames(8) = "Tricky Water"
        Form1.toolStripNames(9) = "Wood"
        Form1.toolStripNames(10) = "Sky"
        Form1.toolStripNames(11) = "Clouds"
        Form1.toolStripNames(12) = "Poop"
        Form1.toolStripNames(13) = "Light Clouds"
        Form1.toolStripNames(14) = "Cool Lava"
        Form1.toolStripNames(15) = "Night Sky"
        'change the lookup
        Form1.picsLL(0) = My.Resources.L00
        Form1.picsLL(1) = My.Resources.L01
        Form1.picsLL(2) = My.Resources.L02
        Form1.picsLL(3) = My.Resources.L03
        Form1.picsLL(4) = My.Resources.L04
        Form1.picsLL(5) = My.Resources.L05
        Form1.picsLL(6) = My.Resources.L06
        Form1.picsLL(7) = My.Resources.L07
        Form1.picsLL(8) = My.Resources.L08
        Form1.picsLL(9) = My.Resources.L09
        Form1.picsLL(10) = My.Resources.L10
        Form1.picsLL(11) = My.Resources.L11
        Form1.picsLL(12) = My.Resources.L12
        Form1.picsLL(13) = My.Resources.L13
        Form1.picsLL(14) = My.Resources.L14
        ' L15 fills the last of the 16 base slots. When isClouds is False, the method ends with
        ' both arrays holding the base set.
        Form1.picsLL(15) = My.Resources.L15

        ' Only names 4, 11 and 12 differ between the two sets; the others keep the base text
        ' written above. All 16 pictures are replaced.
        If isClouds Then
            'set the names
            Form1.toolStripNames(4) = "Swamp"
            ' Slots 11 and 12 get new labels, but they still receive the LLc11 and LLc12 pictures
            ' below, so all 16 picture slots stay filled.
            Form1.toolStripNames(11) = "*DO NOT USE*"
            Form1.toolStripNames(12) = "*DO NOT USE*"

            ' The resource names follow the same two-digit index as the base set, from LLc00 for
            ' slot 0 to LLc15 for slot 15.
            Form1.picsLL(0) = My.Resources.LLc00
            Form1.picsLL(1) = My.Resources.LLc01
            Form1.picsLL(2) = My.Resources.LLc02
            Form1.picsLL(3) = My.Resources.LLc03
            Form1.picsLL(4) = My.Resources.LLc04
            Form1.picsLL(5) = My.Resources.LLc05
            Form1.picsLL(6) = My.Resources.LLc06
            Form1.picsLL(7) = My.Resources.LLc07
            Form1.picsLL(8) = My.Resources.LLc08
            Form1.picsLL(9) = My.Resources.LLc09
            Form1.picsLL(10) = My.Resources.LLc10
            Form1.picsLL(11) = My.Resources.LLc11
            Form1.picsLL(12) = My.Resources.LLc12
            Form1.picsLL(13) = My.Resources.LLc13
            Form1.picsLL(14) = My.Resources.LLc14
            Form1.picsLL(15) = My.Resources.LLc15
        End If
    End Sub

    ''' <summary>
    ''' Builds aryMonImgXRef, which maps a monster index to the picture slot it is drawn with.
    ''' isClouds = True builds the table that lines up with monNameC; the default builds the one
    ''' that lines up with monNameD. Many monsters share a slot, so the mapping is many-to-one and
    ''' cannot be turned back into a monster index.
    ''' </summary>
    Public Shared Sub BuildMonImgXRef(Optional isClouds As Boolean = False)
        ' Holds an upper bound, not a count: 89 yields 90 entries and 94 yields 95.
        Dim monTypeCnt As Int32

        ' Each branch below assigns every index from 0 up to this bound. If the bound is raised
        ' without adding assignments, the extra trailing entries keep their default value.
        If isClouds Then
            monTypeCnt = 89
        Else
            monTypeCnt = 94
        End If


        ' ReDim without Preserve throws away the previous table, so switching worlds rebuilds it
        ' from scratch. Its upper bound matches the name list for the same world (89 for monNameC,
        ' 94 for monNameD), so every monster name has an image entry at the same index.
        ReDim Form1.aryMonImgXRef(monTypeCnt)

        ' This tests the same flag as the If above, so this branch runs exactly when the bound was
        ' set to 89, and it writes indexes 0 through 89.
        If isClouds = True Then
            ' Where the value equals the index, the monster draws with its own slot. For example,
            ' Goblin at 5 maps to 5.
            Form1.aryMonImgXRef(0) = 0
            Form1.aryMonImgXRef(1) = 1
            Form1.aryMonImgXRef(2) = 2
            Form1.aryMonImgXRef(3) = 3
            Form1.aryMonImgXRef(4) = 4
            Form1.aryMonImgXRef(5) = 5
            Form1.aryMonImgXRef(6) = 6
            'was Sewer King bass
            Form1.aryMonImgXRef(7) = 7
            'was cloud whale (same as boat)
            Form1.aryMonImgXRef(8) = 8
            Form1.aryMonImgXRef(9) = 9
            Form1.aryMonImgXRef(10) = 10
            Form1.aryMonImgXRef(11) = 11
            Form1.aryMonImgXRef(12) = 12
            Form1.aryMonImgXRef(13) = 13

            ' Entries that break the identity pattern borrow another monster's slot. Wicked Witch
            ' (14) takes 76, the slot Head Witch maps to, and Insect Swarm (15) takes 23, the same
            ' as Stingers.
            Form1.aryMonImgXRef(14) = 76
            Form1.aryMonImgXRef(15) = 23
            Form1.aryMonImgXRef(16) = 16
            Form1.aryMonImgXRef(17) = 17
            ' Robber (18) shares slot 80 with Robber Boss.
            Form1.aryMonImgXRef(18) = 80
            Form1.aryMonImgXRef(19) = 19
            Form1.aryMonImgXRef(20) = 20
            ' Guardian (21) and Yak Lich (41) both point at 83, so three monsters share that slot
            ' with Yak Master.
            Form1.aryMonImgXRef(21) = 83
            Form1.aryMonImgXRef(22) = 22
            Form1.aryMonImgXRef(23) = 23
            Form1.aryMonImgXRef(24) = 24
            Form1.aryMonImgXRef(25) = 25
            Form1.aryMonImgXRef(26) = 26
            Form1.aryMonImgXRef(27) = 27
            Form1.aryMonImgXRef(28) = 28
            Form1.aryMonImgXRef(29) = 29
            Form1.aryMonImgXRef(30) = 30
            Form1.aryMonImgXRef(31) = 31
            Form1.aryMonImgXRef(32) = 32
            Form1.aryMonImgXRef(33) = 33
            Form1.aryMonImgXRef(34) = 34
            Form1.aryMonImgXRef(35) = 35
            Form1.aryMonImgXRef(36) = 36
            Form1.aryMonImgXRef(37) = 37
            Form1.aryMonImgXRef(38) = 38
            Form1.aryMonImgXRef(39) = 39
            Form1.aryMonImgXRef(40) = 40

            Form1.aryMonImgXRef(41) = 83

            Form1.aryMonImgXRef(42) = 42
            Form1.aryMonImgXRef(43) = 43
            Form1.aryMonImgXRef(44) = 44
            Form1.aryMonImgXRef(45) = 45
            ' Castle Guard (46) shares slot 84 with King's Guard.
            Form1.aryMonImgXRef(46) = 84
            Form1.aryMonImgXRef(47) = 47
            Form1.aryMonImgXRef(48) = 48
            Form1.aryMonImgXRef(49) = 49
            Form1.aryMonImgXRef(50) = 50
            Form1.aryMonImgXRef(51) = 51
            Form1.aryMonImgXRef(52) = 52
            Form1.aryMonImgXRef(53) = 53

            ' Guardian Asp (54) shares slot 3 with Giant Snake.
            Form1.aryMonImgXRef(54) = 3
            Form1.aryMonImgXRef(55) = 55
            Form1.aryMonImgXRef(56) = 56
            Form1.aryMonImgXRef(57) = 57
            Form1.aryMonImgXRef(58) = 58
            Form1.aryMonImgXRef(59) = 59

            Form1.aryMonImgXRef(60) = 60
            Form1.aryMonImgXRef(61) = 61
            Form1.aryMonImgXRef(62) = 62
            Form1.aryMonImgXRef(63) = 63
            Form1.aryMonImgXRef(64) = 64
            Form1.aryMonImgXRef(65) = 65
            Form1.aryMonImgXRef(66) = 66
            Form1.aryMonImgXRef(67) = 67

            Form1.aryMonImgXRef(68) = 68

            ' Frost Dragon (69) shares slot 88 with Xeen's Pet.
            Form1.aryMonImgXRef(69) = 88

            Form1.aryMonImgXRef(70) = 70
            Form1.aryMonImgXRef(71) = 71
            Form1.aryMonImgXRef(72) = 72
            Form1.aryMonImgXRef(73) = 73
            ' Clan Sargent (74) shares slot 7 with Mad Dwarf.
            Form1.aryMonImgXRef(74) = 7

            Form1.aryMonImgXRef(75) = 75
            Form1.aryMonImgXRef(76) = 76

            ' Spirit Bones (77) shares slot 8 with Skeleton, Polter-Fool (78) shares 10 with Mad
            ' Fool, and Ghost Rider (79) shares 29 with Jouster.
            Form1.aryMonImgXRef(77) = 8
            Form1.aryMonImgXRef(78) = 10

            Form1.aryMonImgXRef(79) = 29

            Form1.aryMonImgXRef(80) = 80
            'the tiger mole is blank in the pic file
            Form1.aryMonImgXRef(81) = 20
            'cloud mantis ant was boat
            Form1.aryMonImgXRef(82) = 38
            Form1.aryMonImgXRef(83) = 83
            Form1.aryMonImgXRef(84) = 84

            ' Cult Leader (85) takes Wizard's slot 42, Count Draco (86) takes Gnome Vampire's 48,
            ' and Darzog (87) takes Darzog Clone's 63.
            Form1.aryMonImgXRef(85) = 42
            Form1.aryMonImgXRef(86) = 48
            Form1.aryMonImgXRef(87) = 63

            Form1.aryMonImgXRef(88) = 88
            ' Lord Xeen (89) is the last entry and keeps its own slot. The highest slot this
            ' branch points to is therefore 89, equal to its bound.
            Form1.aryMonImgXRef(89) = 89
        Else
            'setup xref (temp)
            Form1.aryMonImgXRef(0) = 0
            ' This branch writes indexes 0 to 94, one for each monNameD entry. That includes index
            ' 0, whose name is the "(DO NOT USE)" placeholder.
            Form1.aryMonImgXRef(1) = 1
            Form1.aryMonImgXRef(2) = 2
            Form1.aryMonImgXRef(3) = 3
            Form1.aryMonImgXRef(4) = 4
            Form1.aryMonImgXRef(5) = 5
            Form1.aryMonImgXRef(6) = 6
            Form1.aryMonImgXRef(7) = 7
            Form1.aryMonImgXRef(8) = 8
            ' Mok Heretic (9) points at slot 8, the same as Cleric of Mok. The pairs 11/12, 13/14
            ' and 15/16 likewise share the lower index of each pair.
            Form1.aryMonImgXRef(9) = 8
            Form1.aryMonImgXRef(10) = 10
            Form1.aryMonImgXRef(11) = 11
            Form1.aryMonImgXRef(12) = 11
            Form1.aryMonImgXRef(13) = 13
            Form1.aryMonImgXRef(14) = 13
            Form1.aryMonImgXRef(15) = 15
            Form1.aryMonImgXRef(16) = 15
            Form1.aryMonImgXRef(17) = 17
            Form1.aryMonImgXRef(18) = 18
            Form1.aryMonImgXRef(19) = 19
            Form1.aryMonImgXRef(20) = 20
            Form1.aryMonImgXRef(21) = 21
            Form1.aryMonImgXRef(22) = 22
            ' Goblin (23) points at 25 and Gremlin (25) at 26, so nothing in this branch points at
            ' slot 23.
            Form1.aryMonImgXRef(23) = 25
            Form1.aryMonImgXRef(24) = 24
            Form1.aryMonImgXRef(25) = 26
            Form1.aryMonImgXRef(26) = 26
            Form1.aryMonImgXRef(27) = 27
            Form1.aryMonImgXRef(28) = 28
            Form1.aryMonImgXRef(29) = 29
            Form1.aryMonImgXRef(30) = 30
            ' Death Knight (31) reuses Slayer Knight's slot 30. Entries 36, 38, 51 and 55 follow
            ' the same pattern, each taking the slot of the monster just before it.
            Form1.aryMonImgXRef(31) = 30
            ' No entry in this branch points to slot 32, so Lava Dweller's own index is never used
            ' as a picture slot.
            Form1.aryMonImgXRef(32) = 19
            Form1.aryMonImgXRef(33) = 33
            Form1.aryMonImgXRef(34) = 34
            Form1.aryMonImgXRef(35) = 35
            Form1.aryMonImgXRef(36) = 35
            Form1.aryMonImgXRef(37) = 37
            Form1.aryMonImgXRef(38) = 37
            Form1.aryMonImgXRef(39) = 39
            Form1.aryMonImgXRef(40) = 40
            Form1.aryMonImgXRef(41) = 41
            Form1.aryMonImgXRef(42) = 42
            Form1.aryMonImgXRef(43) = 43
            Form1.aryMonImgXRef(44) = 44
            Form1.aryMonImgXRef(45) = 45
            Form1.aryMonImgXRef(46) = 46
            Form1.aryMonImgXRef(47) = 47
            Form1.aryMonImgXRef(48) = 48
            Form1.aryMonImgXRef(49) = 49
            Form1.aryMonImgXRef(50) = 50
            Form1.aryMonImgXRef(51) = 50
            Form1.aryMonImgXRef(52) = 52
            Form1.aryMonImgXRef(53) = 53
            Form1.aryMonImgXRef(54) = 54
            Form1.aryMonImgXRef(55) = 54
            Form1.aryMonImgXRef(56) = 56
            Form1.aryMonImgXRef(57) = 57
            Form1.aryMonImgXRef(58) = 58
            Form1.aryMonImgXRef(59) = 59
            ' Sewer Hag (60) points at 62, while Witch (62) points at 63 like Coven Leader.
            ' Editing the targets of 62 or 63 therefore changes more than one monster's picture.
            Form1.aryMonImgXRef(60) = 62
            Form1.aryMonImgXRef(61) = 61
            Form1.aryMonImgXRef(62) = 63
            Form1.aryMonImgXRef(63) = 63
            Form1.aryMonImgXRef(64) = 64
            Form1.aryMonImgXRef(65) = 65
            Form1.aryMonImgXRef(66) = 66
            Form1.aryMonImgXRef(67) = 67

            ' From here to the end of this branch, every entry points at a lower-numbered slot; no
            ' value in this branch is above 67. For example, Troll Guard, Troll Chief and Hobstadt
            ' (81 to 83) all use slot 56, which Troll Grunt (56) also uses.
            Form1.aryMonImgXRef(68) = 8
            ' Mega Dragon (69) maps to 11, the slot that Cloud Dragon (11) and Phase Dragon (12)
            ' already use.
            Form1.aryMonImgXRef(69) = 11
            ' Gettlewaithe (70) maps to 25, the same slot that Goblin (23) points to.
            Form1.aryMonImgXRef(70) = 25
            Form1.aryMonImgXRef(71) = 30
            Form1.aryMonImgXRef(72) = 34
            Form1.aryMonImgXRef(73) = 35
            Form1.aryMonImgXRef(74) = 40
            Form1.aryMonImgXRef(75) = 43
            Form1.aryMonImgXRef(76) = 47
            ' Morgana (77) maps to 50, so Enchantress, Sorceress and Morgana share one slot.
            Form1.aryMonImgXRef(77) = 50
            Form1.aryMonImgXRef(78) = 54
            ' Royal Vampire (79) takes Vampire's slot 57. Ct. Blackfang (80) and Vampire King (85)
            ' both take 58, the slot of Vampire Lord.
            Form1.aryMonImgXRef(79) = 57
            Form1.aryMonImgXRef(80) = 58
            Form1.aryMonImgXRef(81) = 56
            Form1.aryMonImgXRef(82) = 56
            Form1.aryMonImgXRef(83) = 56
            Form1.aryMonImgXRef(84) = 42
            Form1.aryMonImgXRef(85) = 58
            Form1.aryMonImgXRef(86) = 65
            Form1.aryMonImgXRef(87) = 24
            Form1.aryMonImgXRef(88) = 22
            Form1.aryMonImgXRef(89) = 6

            ' Sharla (90) shares slot 53 with Medusa Sprite, and Phase Mummy (92) shares 39 with
            ' Higher Mummy. Barkman (94) takes 19, the slot Fire Blower and Lava Dweller also
            ' point at.
            Form1.aryMonImgXRef(90) = 53
            Form1.aryMonImgXRef(91) = 40
            Form1.aryMonImgXRef(92) = 39
            ' Xenoc (93) draws with slot 64, Master Wizard's own slot.
            Form1.aryMonImgXRef(93) = 64

            Form1.aryMonImgXRef(94) = 19
        End If
    End Sub


End Class
