' Stand-in for Microsoft Word as the code reaches it through COM: one running application with one
' document and its selection. What is typed into it is printed to standard output. GetObject
' answers with that running instance, as the runtime's GetObject cannot under Mono.
Imports System.Runtime.InteropServices

<ProgId("Word.Application")>
Public Class WordApplication
    Private Shared RunningInstance As WordApplication

    Public ReadOnly ActiveDocument As New WordDocument
    Public ReadOnly Selection As WordSelection

    Public Sub New()
        Selection = New WordSelection(ActiveDocument)
        RunningInstance = Me
    End Sub

    Public Shared ReadOnly Property Running As WordApplication
        Get
            If RunningInstance Is Nothing Then RunningInstance = New WordApplication
            Return RunningInstance
        End Get
    End Property
End Class

Public Class WordDocument
    ''' <summary>
    ''' As in Word, the story always ends with a paragraph mark.
    ''' </summary>
    Public Text As String = vbCr

    Public ReadOnly Property Range As WordRange
        Get
            Return New WordRange With {.Text = Text}
        End Get
    End Property
End Class

Public Class WordRange
    Public Text As String
End Class

Public Class WordFont
    Public Name As String = ""
End Class

Public Class WordSelection
    Private ReadOnly Doc As WordDocument
    ' The anchor stays put while Extend moves the active end, as in Word.
    Private Anchor, Active As Integer
    Public ReadOnly Font As New WordFont
    Public ReadOnly StoryType As Integer = 1

    Public Sub New(ByVal document As WordDocument)
        Doc = document
    End Sub

    ''' <summary>
    ''' As in Word, the selection stays before the story's closing paragraph mark.
    ''' </summary>
    Private Function Clamp(ByVal value As Integer) As Integer
        Return Math.Max(0, Math.Min(value, Doc.Text.Length - 1))
    End Function

    Public Property Start As Integer
        Get
            Return Clamp(Math.Min(Anchor, Active))
        End Get
        Set(ByVal value As Integer)
            Dim e As Integer = [End]
            Anchor = Clamp(value)
            Active = Math.Max(Anchor, e)
        End Set
    End Property

    Public Property [End] As Integer
        Get
            Return Clamp(Math.Max(Anchor, Active))
        End Get
        Set(ByVal value As Integer)
            Dim s As Integer = Start
            Active = Clamp(value)
            Anchor = Math.Min(s, Active)
        End Set
    End Property

    Public ReadOnly Property StoryLength As Integer
        Get
            Return Doc.Text.Length
        End Get
    End Property

    ''' <summary>
    ''' A collapsed selection reads as the character after the caret, as Word's does.
    ''' </summary>
    Public ReadOnly Property Text As String
        Get
            If Start = [End] Then Return If(Start < Doc.Text.Length, Doc.Text.Substring(Start, 1), "")
            Return Range.Text
        End Get
    End Property

    Public ReadOnly Property Range As WordRange
        Get
            Return New WordRange With {.Text = Doc.Text.Substring(Start, [End] - Start)}
        End Get
    End Property

    Public Sub TypeText(ByVal Text As String)
        Dim at As Integer = Start
        Doc.Text = Doc.Text.Substring(0, at) & Text & Doc.Text.Substring([End])
        Anchor = at + Text.Length
        Active = Anchor
        Console.WriteLine("Word: " & Text)
    End Sub

    ''' <summary>
    ''' Unit 1 is a character. Extend 1 moves the active end; otherwise an extended selection first
    ''' collapses to its start (or end), which counts as one move. Returns the characters moved.
    ''' </summary>
    Public Function MoveLeft(Optional ByVal Unit As Integer = 1, Optional ByVal Count As Integer = 1, Optional ByVal Extend As Integer = 0) As Integer
        Return Move(-Count, Extend)
    End Function

    Public Function MoveRight(Optional ByVal Unit As Integer = 1, Optional ByVal Count As Integer = 1, Optional ByVal Extend As Integer = 0) As Integer
        Return Move(Count, Extend)
    End Function

    Private Function Move(ByVal delta As Integer, ByVal extend As Integer) As Integer
        Dim moved As Integer = 0
        If extend = 0 AndAlso Anchor <> Active Then
            Anchor = If(delta < 0, Start, [End])
            Active = Anchor
            moved = 1
            delta -= Math.Sign(delta)
        End If
        Dim target As Integer = Clamp(Active + delta)
        moved += Math.Abs(target - Active)
        Active = target
        If extend = 0 Then Anchor = Active
        Return moved
    End Function
End Class

Module WordAutomation
    ''' <summary>
    ''' Word.Application is answered with the running stand-in; any other class goes to the runtime.
    ''' </summary>
    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If [Class] = "Word.Application" Then Return WordApplication.Running
        Return Interaction.GetObject(PathName, [Class])
    End Function
End Module
