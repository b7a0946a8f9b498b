' Stand-in for the OmniRig COM server (a Windows program that drives the radio's serial CAT
' port), compiled into GeminiTCI so that CreateObject("OmniRig.OmniRigX") finds it. It is not
' OmniRig: its two rigs take their state from a plain key=value file named by the environment
' variable OMNIRIG_STUB_FILE (Rig1.Freq=14074000, Rig1.Mode=PM_SSB_U, Rig1.Tx=0, Rig1.Split=0,
' Rig1.RigType=IC-7300, Rig1.Status=On-line; Rig2.* the same), read again every half second.
' A rig whose values changed raises ParamsChange, one whose status changed StatusChange.
Imports System.IO

Namespace Global.OmniRig

    Public Enum RigParamX
        PM_SPLITON = &H8000
        PM_TX = &H400000
        PM_CW_U = &H800000
        PM_CW_L = &H1000000
        PM_SSB_U = &H2000000
        PM_SSB_L = &H4000000
        PM_DIG_U = &H8000000
        PM_DIG_L = &H10000000
        PM_AM = &H20000000
        PM_FM = &H40000000
    End Enum

    Public Class RigX
        Friend Values As New Dictionary(Of String, String)

        Private Function Value(key As String) As String
            Dim v As String = Nothing
            If Values.TryGetValue(key, v) Then Return v
            Return ""
        End Function

        Public ReadOnly Property StatusStr As String
            Get
                If Values.Count = 0 Then Return "Rig is not configured"
                Return Value("Status")
            End Get
        End Property

        Public ReadOnly Property RigType As String
            Get
                Return Value("RigType")
            End Get
        End Property

        Public ReadOnly Property Tx As Integer
            Get
                Return If(Value("Tx") = "1", RigParamX.PM_TX, 0)
            End Get
        End Property

        Public ReadOnly Property Split As Integer
            Get
                Return If(Value("Split") = "1", RigParamX.PM_SPLITON, 0)
            End Get
        End Property

        Public ReadOnly Property Mode As Integer
            Get
                Dim m As RigParamX
                If [Enum].TryParse(Value("Mode"), m) Then Return m
                Return 0
            End Get
        End Property

        Public Function GetTxFrequency() As Integer
            Dim f As Integer
            Integer.TryParse(Value("Freq"), f)
            Return f
        End Function
    End Class

    Public Class OmniRigX
        Public Event StatusChange As IOmniRigXEvents_StatusChangeEventHandler
        Public Event ParamsChange As IOmniRigXEvents_ParamsChangeEventHandler

        Public ReadOnly Property InterfaceVersion As Integer = &H101
        Public ReadOnly Property Rig1 As New RigX
        Public ReadOnly Property Rig2 As New RigX
        ' OmniRig shows its setup dialog; the stand-in only records the request.
        Public Property DialogVisible As Boolean

        Private ReadOnly poll As Threading.Timer

        Public Sub New()
            Reload()
            poll = New Threading.Timer(Sub() Reload(), Nothing, 500, 500)
        End Sub

        Private Sub Reload()
            Dim lines As New Dictionary(Of String, String)
            Dim file As String = Environment.GetEnvironmentVariable("OMNIRIG_STUB_FILE")
            Try
                If file <> "" AndAlso IO.File.Exists(file) Then
                    For Each line In IO.File.ReadAllLines(file)
                        Dim eq As Integer = line.IndexOf("="c)
                        If eq > 0 Then lines(line.Substring(0, eq).Trim()) = line.Substring(eq + 1).Trim()
                    Next
                End If
            Catch ex As IOException
                Return
            End Try
            Update(1, Rig1, lines)
            Update(2, Rig2, lines)
        End Sub

        Private Sub Update(nr As Integer, rig As RigX, lines As Dictionary(Of String, String))
            Dim prefix As String = "Rig" & nr & "."
            Dim fresh As New Dictionary(Of String, String)
            For Each kv In lines
                If kv.Key.StartsWith(prefix) Then fresh(kv.Key.Substring(prefix.Length)) = kv.Value
            Next
            Dim oldStatus As String = rig.StatusStr
            Dim changed As Boolean = fresh.Count <> rig.Values.Count OrElse
                fresh.Any(Function(kv) Not rig.Values.ContainsKey(kv.Key) OrElse rig.Values(kv.Key) <> kv.Value)
            If Not changed Then Return
            rig.Values = fresh
            If rig.StatusStr <> oldStatus Then RaiseEvent StatusChange(nr)
            RaiseEvent ParamsChange(nr, 0)
        End Sub
    End Class

End Namespace
