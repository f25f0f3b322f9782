Public Class Consts
    'Category items
    Friend Const prevDirFile As String = "prevDirOME.dat"

    ''' <summary>
    ''' Same value as mazeFlags2Lookup (&amp;H30D = 781), so both names point at one byte; changing
    ''' one leaves the other on the old offset.
    ''' </summary>
    Friend Const outdoorMapByte As UShort = &H30D    '781     Current byte       Bit 8 = digit value is 128. Bit 1 = digit is 1.
    ''' <summary>
    ''' Counted from bit 0 on the right, so bit 7 is the top bit: 1 &lt;&lt; 7 = 128, the "Bit 8"
    ''' value noted above.
    ''' </summary>
    Friend Const outdoorBitLocation As Byte = 7     'The location from the right of the outdoor bit
    Friend Const byteZero As Byte = &H0     '0          Assignment byte.
    ''' <summary>
    ''' All eight bits set, so Xor with it flips every bit: 13 Xor 255 = 242.
    ''' </summary>
    Friend Const byte255 As Byte = 255   '&HFF    255          Assignment byte. "Exclusive of". Always create a Byte with "Exclusive of" so as not to get confused.


    'End the high/low codes below:
    'Flags 1
    Friend Const LLLookup As UShort = &H31E  '798    'Category 1
    Friend Const LHLookup As UShort = &H30E  '782    'Category 2

    'Every flag will be FULL (a byte (0-255)) now.  Items set to 0, are for empty items.
    'ITEMS WITH 00# indicate directions. (Grid, but number most likely only 1-4
    '0=Empty?  (no arrows), 1=up(north), 2=right(east), 3=down(south), 4=left(west)
    Friend Const mapNorthLookup As UShort = 770   ''001=up(north)   #Direction. 1-4. #1
    ''' <summary>
    ''' Direction offsets step by 2 from 770, so direction d (1-4) sits at 770 + 2 * (d - 1); west,
    ''' 4, gives 776.
    ''' </summary>
    Friend Const mapEastLookup As UShort = 772    ''002=right(east) #Direction. 1-4. #2
    Friend Const mapSouthLookup As UShort = 774   ''003=down(south) #Direction. 1-4. #3
    Friend Const mapWestLookup As UShort = 776    ''004=left(west)  #Direction. 1-4. #4

    'This will tell you what the directions are.
    'Bank one first #, after the / will be the 2nd #

    '   0/0/0/0=Not set?  {4} {3} {2} {1}
    '   1/1/0/0=Not set?  1/2 = {4} {3} {2} 
    '   0/1/0/0=two-way (left and right)   1/5=BiDir LR
    '   0/0/1/0=two-way (up and down)      1/9=BiDir UD
    '   0/0/0/1=One-way (right)            1/17=Oneway left
    '   0/0/1/0=One-way (down)             1/33=Oneway up
    '   0/1/0/0=One-way   (left)           1/65=Oneway right
    '   1/0/0/0=One-way   (up)             1/129=Oneway down
    Friend Const mazeFlags1Lookup As UShort = &H30A    ''Here is where you restrict your movement / direction.
    '   Categories seem too diverse to store IDs.  The way in which they work in stone seem semi complex.
    '   Transporters for example can have more than 1 destination.  The values are values that will only be at this location.



    Friend Const mazeFlags2Lookup As UShort = &H30D    '781     Current byte       Bit 8 = digit value is 128. Bit 1 = digit is 1.
    '  %1101 = 13
    ' Visually, faces left, Open Door (111), Sunken (0), Can Eat (1)
    '  00001000    8
    '  00000100    4
    '  00000010    2  
    '  00000001    1
    'Note that a sunken square with also have corresponding low category.
    'Note that all items must find a entry in the low highj.
    'LOW byte use.
    'Bit 1 = Sunken (1)
    'Bit 2 = Open Door (2)
    'Bit 3,4,5 = Facing direction x0F8, 1110 0111
    'Bit 8 = "Can Eat" (128)  (more research required)


    'Category types.

    Friend Const category1LL As Byte = 1
    ''' <summary>
    ''' Category codes run 1-8 with no repeats; a new category needs an unused value.
    ''' </summary>
    Friend Const category2LH As Byte = 2
    Friend Const category3High As Byte = 3 '  'Based on direction.
    Friend Const category4Monster As Byte = 4
    Friend Const category5Object As Byte = 5

    Friend Const category6NoSleep As Byte = 6
    Friend Const category7Event As Byte = 7
    Friend Const category8AutoEvent As Byte = 8

    ''' <summary>
    ''' Event field numbers run 0-6 without gaps, starting with X and Y.
    ''' </summary>
    Friend Const evt0X As Byte = 0
    Friend Const evt1Y As Byte = 1

    Friend Const evt2Facing As Byte = 2  'yes or no is an ENUM 0=none.
    Friend Const evt3Line As Byte = 3

    Friend Const evt4OpCode As Byte = 4
    Friend Const evt5Data As Byte = 5
    Friend Const evt6OpCodeInfo As Byte = 6

End Class
