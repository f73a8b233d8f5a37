' Defines a descriptor record and code tables for software data handled in blocks of SWPBLK binary
' bytes: data formats, languages, part identifiers and data types. st_SWPDESC carries text labels,
' one-byte codes, addresses, sizes and CRC32 and checksum values. One module-wide instance,
' SWPDESC, is shared by all code that imports the module. Init must run before Clone, because
' Clone copies the two reserved byte arrays through their own Clone and they stay Nothing until
' Init sizes them.
Option Compare Text
Option Explicit On
Option Strict On

Imports PELRORIX.MDConnection
Imports PELRORIX.MDDebug
Imports PELRORIX.MDMain

Namespace STSPrint
Public Module Upgrade

  Public Const SWPBLK As Integer = 16 ' Dati BINARI contenuti in ogni blocco
  Public Const SWPDESCSIZE As Integer = 256

  ''' <summary>
  ''' Bit &amp;H80 marks a zipped transfer and the low bits keep the base format, so
  ''' ZIPPED_INTEL_HEX is 129 and ZIPPED_MOTOROLA_S_RECORD is 130; masking with &amp;H7F recovers
  ''' the plain format.
  ''' </summary>
  Public Enum SW_DATA_FORMAT
    BINARY_ = 0
    INTEL_HEX = 1
    MOTOROLA_S_RECORD = 2

    ' the following in alternative to original can be transfer compressing the file with Zip Algorithm
    ZIPPED_BINARY = &H80
    ZIPPED_INTEL_HEX = ZIPPED_BINARY + INTEL_HEX
    ZIPPED_MOTOROLA_S_RECORD = ZIPPED_BINARY + MOTOROLA_S_RECORD
  End Enum

  Public Enum SW_LANGUAGE_CODE
    ENGLISH = 0
    ITALIAN = 1
    SPANISH = 2
    FRENCH = 3
    GERMAN = 4
    RUSSIAN = 5
    TURKISH = 6
    CHINESE = 7
    NO_LANG = 8
  End Enum

  Public Enum SW_PART_IDENTIFIER   ' 1 byte
    OS_ZIP = 10
    MAIN_ZIP = 11
    CPU_U5 = 20
    CPU_U14 = 21
    DSP_BOOT = 30
    DSP_MAIN = 31
    VARIAC = 40        ' Reserved, VARIAC SW locates in OS_ZIP
    STCS = 50        ' Reserved
    TD_CPU_U5 = &H94
    TD_CPU_U14 = &H95
    TD_DSP_BOOT = &H9E
    TD_DSP_MAIN = &H9F
  End Enum

  Public Enum SW_DATA_TYPE   ' 1 byte
    DT_DATA
    DT_EXECUTABLE
  End Enum

  ''' <summary>
  ''' CLSCompliant(False) is required because the structure exposes UInt32 fields, which are not
  ''' CLS-compliant; SWPDESC is the single shared descriptor instance.
  ''' </summary>
  <System.CLSCompliant(False)>
  Public SWPDESC As st_SWPDESC

  <System.CLSCompliant(False)>
  Public Structure st_SWPDESC
    Implements ICloneable

    Public swpver As String
    Public name As String
    Public desc As String
    Public version As String

    Public PartIdentifier As Byte
    Public FileType As Byte
    Public FileFormat As Byte
    Public Language As Byte
    '-------------------------------
    'Source file address start
    Public Address_Store As UInt32
    '-------------------------------
    'Target Start Address Start
    Public Address_Start As UInt32
    '-------------------------------
    'Source File length in bytes
    Public NrBytes As UInt32
    '-------------------------------
    'Number of Bytes/BINARY_DATA_BLOCK
    Public NrBlock As UInt32
    Public CRC32 As UInt32
    Public RFU0() As Byte
    Public RFU1() As Byte

    ' Operations
    Public Sub Init()
      ' ReDim takes the upper bound, so RFU0 gets 13 elements (0..12) and RFU1 gets 65 (0..64),
      ' all zero.
      ReDim RFU0(12)
      ReDim RFU1(64)
    End Sub

    ''' <summary>
    ''' A structure assignment would copy the field values but leave both copies pointing at the
    ''' same RFU arrays, so Clone duplicates the arrays to give the copy its own reserved bytes; the
    ''' result is boxed and needs CType back to st_SWPDESC.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
      Dim myClone As New st_SWPDESC
      myClone.swpver = swpver
      myClone.name = name
      myClone.desc = desc
      myClone.version = version
      myClone.PartIdentifier = PartIdentifier
      myClone.FileType = FileType
      myClone.FileFormat = FileFormat
      myClone.Language = Language
      myClone.Address_Store = Address_Store
      myClone.Address_Start = Address_Start
      myClone.NrBytes = NrBytes
      myClone.NrBlock = NrBlock
      myClone.CRC32 = CRC32
      myClone.RFU0 = CType(RFU0.Clone, Byte())
      myClone.RFU1 = CType(RFU1.Clone, Byte())
      myClone.CheckSum = CheckSum
      Return myClone
    End Function
    ''' <summary>
    ''' Although it is declared after Clone, this is an ordinary field of the structure, and Clone
    ''' copies it.
    ''' </summary>
    Public CheckSum As UInt32   ' 32 bit Checksum Verify
  End Structure


End Module
End Namespace
