Imports System.Text
Imports TELTANORSystem.TELTANORNetBase

Namespace EAManager
#Region " Employee Position-related Records "

    ''' <summary>
    ''' One fixed-width bonus code entry. FromString and ToString share the same layout of 14
    ''' fields.
    ''' </summary>
    Public Class EMPLOYEE_BONUS_CODE
        ''' <summary>
        ''' Holds one bonus code record as fourteen string fields and converts it to and from a
        ''' 78-character fixed-width line. FromString cuts a line at fixed offsets and trims each
        ''' piece. ToString rebuilds a line in the same field order and widths through
        ''' CoreRoutines.GetFixedLengthString. The properties read and write the same private fields
        ''' without checks. A change to any field width must be made in FromString's offsets,
        ''' ToString's widths and BUFFERSIZE together, or every later field shifts out of place.
        ''' </summary>
        Private _BonusCode As String
        Private _BonusType As String
        Private _Rule As String
        Private _ProrateFlag As String
        Private _UseFTEFlag As String
        Private _PayrollLoadFlag As String
        Private _DPFlag As String
        ''' <summary>
        ''' Six characters wide, between the four flags and the pay bonus code. It is parsed and
        ''' written back like every other field, so its width still fixes the offsets of everything
        ''' after it.
        ''' </summary>
        Private _RFU As String
        Private _PayBonusCode As String
        Private _Level As String
        ''' <summary>
        ''' Percent and the two amounts stay as text. Nothing here converts them to numbers, so the
        ''' characters from the line are kept apart from the spaces that FromString trims.
        ''' </summary>
        Private _Percent As String
        Private _Amount As String
        Private _PayrollAmount As String
        Private _Projection As String

        ''' <summary>
        ''' 6+4+4+(4×1)+6+6+4+(8+12+12+12) = 78. This matches FromString's last field, which starts
        ''' at 66 and is 12 long.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZE As Integer = ((6 + 4 + 4 + (4 * 1) + 6 + 6 + 4 + ((8 + 12 + 12 + 12))))

#Region " Constructors "
        ''' <summary>
        ''' Sets each field to "" so that a record built with the parameterless constructor has no
        ''' field that is Nothing when a getter or ToString reads it.
        ''' </summary>
        Private Sub Initialize()
            _BonusCode = ""
            _BonusType = ""
            _Rule = ""
            _ProrateFlag = ""
            _UseFTEFlag = ""
            _PayrollLoadFlag = ""
            _DPFlag = ""
            _RFU = ""
            _PayBonusCode = ""
            _Level = ""
            _Percent = ""
            _Amount = ""
            _PayrollAmount = ""
            _Projection = ""
        End Sub

        Public Sub New()
            Initialize()
        End Sub

        ''' <summary>
        ''' Does not call Initialize. FromString sets every field, so none stays Nothing.
        ''' </summary>
        Public Sub New(ByVal stringData As String)
            ' Every field ends up holding a trimmed slice of stringData, or "" when the input is
            ' too short to reach that field.
            Me.FromString(stringData)
        End Sub
#End Region

#Region " Methods "
        ''' <summary>
        ''' Offsets: code 0, type 6, rule 10, four 1-character flags 14–17, RFU 18, pay bonus code
        ''' 24, level 30, percent 34, amount 42, payroll amount 54, projection 66. Each value is
        ''' trimmed. Input shorter than 78 characters is padded with spaces and Nothing is read as an
        ''' empty record, so every field is set and missing ones become "".
        ''' </summary>
        Public Sub FromString(ByVal stringData As String)
            Try
                ' Concatenating with "" turns Nothing into "". PadRight then brings the line to at
                ' least 78 characters, so every Substring below stays in range. For example,
                ' "BON1" becomes "BON1" plus 74 spaces, giving BonusCode "BON1" and "" for the
                ' rest. Characters after position 78 are never read.
                stringData = ("" & stringData).PadRight(BUFFERSIZE)
                _BonusCode = stringData.Substring(0, 6).Trim
                _BonusType = stringData.Substring(6, 4).Trim
                _Rule = stringData.Substring(10, 4).Trim
                ' The four flags take one character each, offsets 14 to 17, in the order prorate,
                ' FTE, payroll load, DP. Trim turns a blank flag into "" rather than " ".
                _ProrateFlag = stringData.Substring(14, 1).Trim
                _UseFTEFlag = stringData.Substring(15, 1).Trim
                _PayrollLoadFlag = stringData.Substring(16, 1).Trim
                _DPFlag = stringData.Substring(17, 1).Trim
                _RFU = stringData.Substring(18, 6).Trim
                _PayBonusCode = stringData.Substring(24, 6).Trim
                _Level = stringData.Substring(30, 4).Trim
                _Percent = stringData.Substring(34, 8).Trim
                _Amount = stringData.Substring(42, 12).Trim
                _PayrollAmount = stringData.Substring(54, 12).Trim
                ' Ends at 66 + 12 = 78, which is exactly BUFFERSIZE. A field added after this one
                ' needs BUFFERSIZE raised by the same width.
                _Projection = stringData.Substring(66, 12).Trim
            Catch e As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Writes the fields in the same order and widths that FromString reads. The first nine
        ''' pass the extra True argument and the last five do not, so keep that split when moving or
        ''' adding fields.
        ''' </summary>
        Public Overrides Function ToString() As String
            ' The capacity is preset to BUFFERSIZE because the fourteen widths appended below add
            ' up to that length.
            Dim theString As New StringBuilder(BUFFERSIZE)

            theString.Append(CoreRoutines.GetFixedLengthString(_BonusCode, 6, " "c, True))
            theString.Append(CoreRoutines.GetFixedLengthString(_BonusType, 4, " "c, True))
            theString.Append(CoreRoutines.GetFixedLengthString(_Rule, 4, " "c, True))
            theString.Append(CoreRoutines.GetFixedLengthString(_ProrateFlag, 1, " "c, True))
            theString.Append(CoreRoutines.GetFixedLengthString(_UseFTEFlag, 1, " "c, True))
            theString.Append(CoreRoutines.GetFixedLengthString(_PayrollLoadFlag, 1, " "c, True))
            theString.Append(CoreRoutines.GetFixedLengthString(_DPFlag, 1, " "c, True))
            theString.Append(CoreRoutines.GetFixedLengthString(_RFU, 6, " "c, True))
            theString.Append(CoreRoutines.GetFixedLengthString(_PayBonusCode, 6, " "c, True))
            ' Widths so far are 6+4+4+1+1+1+1+6+6 = 30, which is the offset FromString uses for
            ' Level. The remaining five are 4+8+12+12+12 = 48, bringing the total to 78.
            theString.Append(CoreRoutines.GetFixedLengthString(_Level, 4, " "c))
            theString.Append(CoreRoutines.GetFixedLengthString(_Percent, 8, " "c))
            theString.Append(CoreRoutines.GetFixedLengthString(_Amount, 12, " "c))
            theString.Append(CoreRoutines.GetFixedLengthString(_PayrollAmount, 12, " "c))
            theString.Append(CoreRoutines.GetFixedLengthString(_Projection, 12, " "c))

            ' Leading or trailing spaces that a property value carried are not restored by
            ' FromString, so a line read back from this output gives trimmed values.
            Return theString.ToString
        End Function
#End Region

#Region " Properties "
        ''' <summary>
        ''' Setters in this region store the value exactly as given. No trimming or width limit is
        ''' applied here, so a value wider than its field is only shaped when ToString formats it.
        ''' </summary>
        Public Property BonusCode() As String
            Get
                Return _BonusCode
            End Get
            Set(ByVal Value As String)
                _BonusCode = Value
            End Set
        End Property

        Public Property BonusType() As String
            Get
                Return _BonusType
            End Get
            Set(ByVal Value As String)
                _BonusType = Value
            End Set
        End Property

        ''' <summary>
        ''' DPFlag is read from offset 17, the last of the four one-character flags.
        ''' </summary>
        Public Property DPFlag() As String
            Get
                Return _DPFlag
            End Get
            Set(ByVal Value As String)
                _DPFlag = Value
            End Set
        End Property

        Public Property PayBonusCode() As String
            Get
                Return _PayBonusCode
            End Get
            Set(ByVal Value As String)
                _PayBonusCode = Value
            End Set
        End Property

        Public Property PayrollLoadFlag() As String
            Get
                Return _PayrollLoadFlag
            End Get
            Set(ByVal Value As String)
                _PayrollLoadFlag = Value
            End Set
        End Property

        Public Property ProrateFlag() As String
            Get
                Return _ProrateFlag
            End Get
            Set(ByVal Value As String)
                _ProrateFlag = Value
            End Set
        End Property

        ''' <summary>
        ''' RFU is read from offsets 18 to 23 and written back in the same place.
        ''' </summary>
        Public Property RFU() As String
            Get
                Return _RFU
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        Public Property Rule() As String
            Get
                Return _Rule
            End Get
            Set(ByVal Value As String)
                _Rule = Value
            End Set
        End Property

        Public Property UseFTEFlag() As String
            Get
                Return _UseFTEFlag
            End Get
            Set(ByVal Value As String)
                _UseFTEFlag = Value
            End Set
        End Property

        ''' <summary>
        ''' Level begins the group of five fields that ToString writes without the extra True
        ''' argument.
        ''' </summary>
        Public Property Level() As String
            Get
                Return _Level
            End Get
            Set(ByVal Value As String)
                _Level = Value
            End Set
        End Property

        Public Property Percent() As String
            Get
                Return _Percent
            End Get
            Set(ByVal Value As String)
                _Percent = Value
            End Set
        End Property

        Public Property Amount() As String
            Get
                Return _Amount
            End Get
            Set(ByVal Value As String)
                _Amount = Value
            End Set
        End Property

        Public Property PayrollAmount() As String
            Get
                Return _PayrollAmount
            End Get
            Set(ByVal Value As String)
                _PayrollAmount = Value
            End Set
        End Property

        ''' <summary>
        ''' Projection is the final 12 characters of the line, offsets 66 to 77.
        ''' </summary>
        Public Property Projection() As String
            Get
                Return _Projection
            End Get
            Set(ByVal Value As String)
                _Projection = Value
            End Set
        End Property


#End Region

    End Class


#End Region

End Namespace
