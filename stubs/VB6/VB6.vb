' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), which is
' not to be had here. Only the members that the program calls, doing the real work.
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    <HideModuleName()> Public Module Support
        ' VB6's Format: the pattern is handed to Visual Basic's own Format.
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function

        ' Twips per pixel at the screen's resolution: 1440 twips an inch.
        Public Function TwipsPerPixelX() As Single
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromHwnd(IntPtr.Zero)
                Return 1440.0! / g.DpiX
            End Using
        End Function

        Public Function TwipsPerPixelY() As Single
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromHwnd(IntPtr.Zero)
                Return 1440.0! / g.DpiY
            End Using
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixelY()
        End Function
    End Module

    ' A string that always holds the same number of characters, padded with spaces.
    Public Class FixedLengthString
        Private ReadOnly m_Length As Integer
        Private m_Value As String

        Public Sub New(ByVal MaxChars As Integer)
            m_Length = MaxChars
            Value = ""
        End Sub

        Public Property Value() As String
            Get
                Return m_Value
            End Get
            Set(ByVal Text As String)
                If Text Is Nothing Then Text = ""
                If Text.Length > m_Length Then Text = Text.Substring(0, m_Length)
                m_Value = Text.PadRight(m_Length)
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return m_Value
        End Function
    End Class

    ' A VB6 control array of picture boxes: item 0 is placed by the designer, Load(i) adds a hidden
    ' copy of it to the same parent.
    Public Class PictureBoxArray
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly m_Items As New Dictionary(Of Short, PictureBox)

        Public Sub New(ByVal Container As System.ComponentModel.IContainer)
            If Container IsNot Nothing Then Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal Item As PictureBox, ByVal Index As Short)
            m_Items(Index) = Item
        End Sub

        Public ReadOnly Property Count() As Short
            Get
                Return CShort(m_Items.Count)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Short) As PictureBox
            Get
                Return m_Items(Index)
            End Get
        End Property

        Public Sub Load(ByVal Index As Short)
            Dim Source As PictureBox = m_Items(0)
            Dim Copy As New PictureBox
            Copy.Image = Source.Image
            Copy.Size = Source.Size
            Copy.SizeMode = Source.SizeMode
            Copy.Location = Source.Location
            Copy.Cursor = Source.Cursor
            Copy.Visible = False
            If Source.Parent IsNot Nothing Then Source.Parent.Controls.Add(Copy)
            m_Items(Index) = Copy
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
