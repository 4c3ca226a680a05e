' Stand-in for the host's library J2: its controls, the host application object and the
' extension methods that the plug-in calls. It is not the host's code.
Imports System.Runtime.CompilerServices

Namespace J2

    Public Class myLabel
        Inherits Label
    End Class

    Public Class myButton
        Inherits Button
    End Class

    Public Class myComboBox
        Inherits ComboBox
    End Class

    Public Class myTextBox
        Inherits TextBox
    End Class

    ''' <summary>
    ''' A clickable picture. The host's images are not here: each one shows as a blank placeholder
    ''' with a border, so the button stands visible.
    ''' </summary>
    Public Class myPictureButton
        Inherits PictureBox

        Dim _ImageResource As J2Resources.enumImages

        Public Sub New()
            Me.BorderStyle = BorderStyle.FixedSingle
            Me.Cursor = Cursors.Hand
        End Sub

        Public Property ImageResource As J2Resources.enumImages
            Get
                Return _ImageResource
            End Get
            Set(value As J2Resources.enumImages)
                _ImageResource = value
                Me.Image = New Bitmap(20, 20)
            End Set
        End Property

        Public Property OnlyNonTransparentAreasAreClickable As Boolean
    End Class

    Public Module Project_Public
        ''' <summary>The host application object: Nothing until a host sets it.</summary>
        Public oApp As Object = Nothing
    End Module

    Public Module Extensions

        <Extension>
        Public Function IsNullOrEmpty(Value As String) As Boolean
            Return String.IsNullOrEmpty(Value)
        End Function

        ''' <summary>The message of the exception and of each inner one, one a line.</summary>
        <Extension>
        Public Function GetFullErrorMessage(ex As Exception, IncludeStackTrace As Boolean) As String
            Dim Lines As New List(Of String)
            Dim Current As Exception = ex
            While Current IsNot Nothing
                Lines.Add(Current.Message)
                If IncludeStackTrace AndAlso Current.StackTrace IsNot Nothing Then Lines.Add(Current.StackTrace)
                Current = Current.InnerException
            End While
            Return String.Join(Environment.NewLine, Lines)
        End Function

        <Extension>
        Public Function LastWriteTime(Assembly As Reflection.Assembly) As Date
            Return IO.File.GetLastWriteTime(Assembly.Location)
        End Function

        <Extension>
        Public Function AssemblyVersion(Assembly As Reflection.Assembly) As Version
            Return Assembly.GetName.Version
        End Function
    End Module
End Namespace
