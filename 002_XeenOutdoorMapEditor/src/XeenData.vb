''' <summary>
''' One map's file set as ReadFiles loads it and the Process* subs split it up.
''' </summary>
Public Structure XeenData
    Dim mapNumber As UShort
    Dim dataChanged As Boolean
    Dim outdoorMap As Boolean
    Dim existsATXT As Boolean
    Dim existsEVT As Boolean
    Dim existsHED As Boolean
    Dim existsMOB As Boolean
    Dim existsTXT As Boolean
    Dim fDAT As DATFile
    Dim fEVT As EVTFile
    Dim fMOB As MOBFile
    Dim fATXT As ATXTFile
    Dim fTXT As TXTFile
    Dim fHED As HEDFile

    Public Structure DATFile
        Dim fileName As String
        Dim dataRaw() As Byte
        Dim LL() As Byte
        Dim LH() As Byte
        Dim high() As Byte
        Dim exL() As Byte
        Dim exH() As Byte
        Dim LLLookup() As Byte
        Dim LHLookup() As Byte
        ''' <summary>
        ''' The composed picture of each tile (OverlayImage).
        ''' </summary>
        Dim image() As Bitmap
        Dim hasEvent() As Boolean
        Dim hasMonster() As Boolean
        Dim hasObject() As Boolean
        Dim hasNoSleep() As Boolean
    End Structure

    Public Structure EVTFile
        Dim fileName As String
        Dim dataRaw() As Byte
        Dim events() As XeenEvent
    End Structure

    Public Structure MOBFile
        Dim fileName As String
        Dim dataRaw() As Byte
        Dim monsters As MOBList
        Dim objects As MOBList
    End Structure

    ''' <summary>
    ''' lookup holds the 16 template slots; each entry's id is a slot number.
    ''' </summary>
    Public Structure MOBList
        Dim lookup() As Byte
        Dim items() As XeenObject
    End Structure

    Public Structure ATXTFile
        Dim fileName As String
        Dim dataRaw() As Byte
        Dim text() As String
    End Structure

    Public Structure TXTFile
        Dim fileName As String
        Dim dataRaw() As Byte
        Dim mapName As String
    End Structure

    Public Structure HEDFile
        Dim fileName As String
        Dim dataRaw() As Byte
    End Structure
End Structure

Public Structure XeenEvent
    Dim x As Byte
    Dim y As Byte
    Dim facing As Byte
    Dim line As Byte
    Dim opCode As Byte
    Dim hasData As Boolean
    Dim data() As Byte
End Structure

''' <summary>
''' A monster or object entry of a MOB file.
''' </summary>
Public Structure XeenObject
    Dim x As Byte
    Dim y As Byte
    Dim id As Byte
    Dim facing As Byte
End Structure

Public Structure XeenMOBNames
    Dim monNameD() As String
    Dim monNameC() As String
    Dim objNameD() As String
    Dim objNameC() As String
    Dim objLookD() As Byte
    Dim objLookC() As Byte
End Structure

Public Structure XeenOpCode
    Dim name As String
    Dim arguments As String
End Structure
