Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase

<Serializable()> Public Class KeyCombination

#Region "Class attributes"

    Private _KeyValue As Keys
    Private _IsControl As Boolean
    Private _IsShift As Boolean
    Private _IsAlt As Boolean
    Private _OtherKey As Keys
    Private _Tag As Object
    Private _ValidKeys As Keys()

    Private Shared _BFormatter As New BinaryFormatter()
    Private Shared _SerializationFolder As String = TELTANORGlobal.TELTANORPathDataQCCUser + "\Data\"

#End Region

#Region "Class properties"

    ''' <summary>
    ''' Tag attached by the user to a shortcut
    ''' </summary>
    Public Property Tag() As Object
        Get
            Return _Tag
        End Get
        Set(ByVal value As Object)
            _Tag = value
        End Set
    End Property

    ''' <summary>
    ''' List of valid other keys
    ''' </summary>
    Public Property ValidKeys() As Keys()
        Get
            Return _ValidKeys
        End Get
        Set(ByVal value As Keys())
            _ValidKeys = value
        End Set
    End Property

    Public Shared Property SerializationFolder() As String
        Get
            Return _SerializationFolder
        End Get
        Set(ByVal value As String)
            _SerializationFolder = value
        End Set
    End Property

    Public Property OtherKey() As Keys
        Get
            Return _OtherKey
        End Get
        Set(ByVal value As Keys)
            _OtherKey = value
        End Set
    End Property

    Public Property IsAlt() As Boolean
        Get
            Return _IsAlt
        End Get
        Set(ByVal value As Boolean)
            _IsAlt = value
        End Set
    End Property

    Public Property IsShift() As Boolean
        Get
            Return _IsShift
        End Get
        Set(ByVal value As Boolean)
            _IsShift = value
        End Set
    End Property

    Public Property IsControl() As Boolean
        Get
            Return _IsControl
        End Get
        Set(ByVal value As Boolean)
            _IsControl = value
        End Set
    End Property

    Public Property KeyValue() As Keys
        Get
            Return _KeyValue
        End Get
        Set(ByVal value As Keys)
            _KeyValue = value
        End Set
    End Property

#End Region

#Region "Public routines"

    ''' <summary>
    ''' Creates a new key combinaton.
    ''' Example: when the validation for key definition works on key with other controls, 
    ''' this constructor must be used to construct the key combination
    ''' </summary>
    ''' <param name="keyCode">Key code received from handler of KeyDown event</param>
    ''' <param name="pValidKeys">List of valid other keys</param>
    ''' <param name="theTag">Tag to attach to the shortcut</param>
    ''' <remarks>Alt, Ctrl and Shift information does not come with Keycode parameter
    ''' Alt, Ctrl and Shift information have to be set by the user</remarks>
    Public Sub New(ByVal keyCode As Integer, ByVal pValidKeys As Keys(), ByVal theTag As Object)
        KeyValue = keyCode
        IsControl = ((KeyValue And Keys.Control) = Keys.Control)
        IsShift = ((KeyValue And Keys.Shift) = Keys.Shift)
        IsAlt = ((KeyValue And Keys.Alt) = Keys.Alt)
        ValidKeys = pValidKeys
        Tag = theTag

        'If key is defined, search index of key in ValidKeys array
        If ValidKeys IsNot Nothing Then
            For Each theKey As Keys In ValidKeys
                'Assumption: no key is defined by Ctrl, Alt or Shift key
                If theKey <> Keys.Alt And theKey <> Keys.Shift And theKey <> Keys.Control And theKey <> Keys.None Then
                    If (KeyValue And Keys.KeyCode) = theKey Then
                        OtherKey = theKey
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Creates a new key combinaton
    ''' Alt, Ctrl and Shift keys are set to False
    ''' </summary>
    ''' <param name="pValidKeys">List of valid other keys</param>
    ''' <param name="theTag">Tag to attach to the shortcut</param>
    Public Sub New(ByVal pValidKeys As Keys(), ByVal theTag As Object)
        IsControl = False
        IsShift = False
        IsAlt = False
        OtherKey = Keys.None
        ValidKeys = pValidKeys
        Tag = theTag

        Dim wKeys As Keys

        wKeys = Keys.None
        If _IsControl Then wKeys = wKeys Or Keys.Control
        If _IsShift Then wKeys = wKeys Or Keys.Shift
        If _IsAlt Then wKeys = wKeys Or Keys.Alt

        KeyValue = wKeys
    End Sub


    ''' <summary>
    ''' Creates a new key combination from given parameters
    ''' </summary>
    ''' <param name="pIsControl">True if Ctrl key is used</param>
    ''' <param name="pIsShift">True if Shift key is used</param>
    ''' <param name="pIsAlt">True if Alt key is used</param>
    ''' <param name="pOtherKey">Other key used</param>
    ''' <param name="pValidKeys">List of valid other keys</param>
    ''' <param name="theTag">Tag to attach to the shortcut</param>
    ''' <remarks>This creator is used when the key combination is built from UI objects</remarks>
    Public Sub New(ByVal pIsControl As Boolean, ByVal pIsShift As Boolean, ByVal pIsAlt As Boolean,
                   ByVal pOtherKey As Keys, ByVal pValidKeys As Keys(), ByVal theTag As Object)
        IsControl = pIsControl
        IsShift = pIsShift
        IsAlt = pIsAlt
        OtherKey = pOtherKey
        ValidKeys = pValidKeys
        Tag = theTag

        Dim wKeys As Keys

        wKeys = Keys.None
        If _IsControl Then wKeys = wKeys Or Keys.Control
        If _IsShift Then wKeys = wKeys Or Keys.Shift
        If _IsAlt Then wKeys = wKeys Or Keys.Alt
        If pOtherKey <> Keys.None Then wKeys = wKeys Or pOtherKey

        KeyValue = wKeys
    End Sub

    ''' <summary>
    ''' Stores the key combination in a file
    ''' </summary>
    ''' <param name="oneKeyCombination">The key combination</param>
    ''' <param name="code">Code used as file name</param>
    ''' <returns>True if storing successful; False otherwise</returns>
    Public Shared Function SerializeKeyCombination(ByVal oneKeyCombination As KeyCombination, code As String) As Boolean
        Dim theFile As FileStream = Nothing

        Try
            theFile = File.Create(SerializationFolder + code + ".key")
        Catch ex As Exception
            Return False
        End Try

        If oneKeyCombination Is Nothing Then
            Return False
        End If

        Try
            _BFormatter.Serialize(theFile, oneKeyCombination)
        Catch ex As Exception
            Return False
        Finally
            theFile.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' deserialize the KeyCombination
    ''' </summary>
    ''' <param name="code">Code used as file name</param>
    ''' <returns>Nothing if the key combination has not been serialized, the key combination otherwise</returns>
    Public Shared Function DeserializeKeyCombination(ByVal code As String) As KeyCombination
        Dim path As String = SerializationFolder + code + ".key"
        Dim theFile As FileStream = Nothing
        Dim oneKeyCombination As KeyCombination = Nothing

        If File.Exists(path) Then
            Try
                theFile = New FileStream(path, FileMode.Open)
            Catch ex As Exception
                Return Nothing
            End Try

            Try
                oneKeyCombination = DirectCast(_BFormatter.Deserialize(theFile), KeyCombination)
            Catch ex As Exception
                oneKeyCombination = Nothing
            Finally
                theFile.Close()
            End Try
        Else
            oneKeyCombination = Nothing
        End If

        Return oneKeyCombination
    End Function

    ''' <summary>
    ''' Builds a key combination from a compact string
    ''' Format: CAS|key|Tag
    ''' Where
    '''     C = Y if Ctrl is used else N
    '''     A = Y if Alt is used else N
    '''     S = Y if Shift is used else N
    '''     key = index of key in pValidKeys
    ''' </summary>
    ''' <param name="theCompactString">String to decompose</param>
    ''' <param name="pValidKeys">List of valid other keys</param>
    ''' <returns>An instance of key combination</returns>
    Public Shared Function FromCompactString(ByVal theCompactString As String, ByVal pValidKeys As Keys()) As KeyCombination
        If theCompactString Is Nothing Then Return Nothing

        Dim parts() As String
        Dim wVK As String = Nothing
        Dim wTag As String = Nothing
        Dim wIsCtrl As Boolean
        Dim wIsAlt As Boolean
        Dim wIsShift As Boolean
        Dim wKey As Keys
        Dim wKeyIndex As Integer

        parts = Split(theCompactString, "|")
        Dim wVKEV = parts(0)
        wVK = parts(1)
        wTag = parts(2)
        wIsCtrl = HPYesNoToBoolean(wVKEV.Substring(0, 1))
        wIsAlt = HPYesNoToBoolean(wVKEV.Substring(1, 1))
        wIsShift = HPYesNoToBoolean(wVKEV.Substring(2, 1))

        wKey = Keys.None
        Try
            wKeyIndex = Integer.Parse(wVK)
        Catch ex As Exception
            wKeyIndex = -1
        End Try
        If wKeyIndex >= 0 Then wKey = pValidKeys(wKeyIndex)

        Return New KeyCombination(wIsCtrl, wIsShift, wIsAlt, wKey, pValidKeys, wTag)

    End Function

    ''' <summary>
    ''' Returns a string of this key combination
    ''' </summary>
    ''' <returns>A string like Ctrl+Shift+F</returns>
    ''' <remarks>HP Language</remarks>
    Public Overrides Function ToString() As String
        Dim theString As New StringBuilder

        If IsControl Then theString.Append("Ctrl+")
        If IsAlt Then theString.Append("Alt+")
        If IsShift Then theString.Append("Shift+")

        Dim wOtherKey As String

        wOtherKey = If(OtherKey = Keys.None, String.Empty, OtherKey.ToString)
        If wOtherKey.Length = 2 AndAlso wOtherKey.Substring(0, 1) = "D" Then wOtherKey = wOtherKey.Substring(1, 1)

        If wOtherKey IsNot Nothing Then
            theString.Append(wOtherKey)
        End If
        Return theString.ToString
    End Function

    ''' <summary>
    ''' Computes compact string of key combination
    ''' Format: CAS|key|Tag
    ''' Where
    '''     C = Y if Ctrl is used else N
    '''     A = Y if Alt is used else N
    '''     S = Y if Shift is used else N
    '''     key = index of key in pValidKeys
    ''' </summary>
    ''' <returns>Compact string</returns>
    Public Function ToCompactString() As String
        Dim theString As New StringBuilder

        With theString
            .Append(IIf(IsControl, "Y", "N"))
            .Append(IIf(IsAlt, "Y", "N"))
            .Append(IIf(IsShift, "Y", "N"))
            .Append("|")
            If OtherKey = Keys.None Then
                .Append("-1")
            Else
                Try
                    .Append(Array.IndexOf(ValidKeys, OtherKey).ToString)
                Catch ex As Exception
                    .Append("-1")
                End Try

            End If
            .Append("|")
            If Tag IsNot Nothing Then
                If Tag.GetType Is GetType(LinkNode) Then
                    .Append(Trim(DirectCast(Tag, LinkNode).MasterFileID))
                ElseIf Tag.GetType Is GetType(MacroNode) Then
                    .Append(Trim(DirectCast(Tag, MacroNode).Text))
                End If
            Else
                .Append("0")
            End If
        End With

        Return theString.ToString
    End Function

#End Region

End Class
