' Stand-in for MetroFramework, the Metro UI controls for Windows Forms, which no registry here
' serves: MetroForm, MetroButton, MetroLabel and MetroMessageBox on plain Windows Forms, with the
' enums and properties that the setup dialog sets.
Namespace MetroFramework
    Public Enum MetroThemeStyle
        Light
        Dark
    End Enum

    Public Enum MetroColorStyle
        Red
    End Enum

    Public Enum MetroLabelSize
        Medium
        Tall
    End Enum

    Friend Module MetroPaint
        ' Dark gives a dark background and light text
        Sub ApplyTheme(control As Control, theme As MetroThemeStyle)
            control.BackColor = If(theme = MetroThemeStyle.Dark, Color.FromArgb(17, 17, 17), Color.White)
            control.ForeColor = If(theme = MetroThemeStyle.Dark, Color.FromArgb(204, 204, 204), Color.Black)
        End Sub
    End Module

    Public NotInheritable Class MetroMessageBox
        ' Shows a modal message box; the height of a Metro box is not used
        Public Shared Function Show(owner As IWin32Window, message As String, title As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, height As Integer) As DialogResult
            Return MessageBox.Show(owner, message, title, buttons, icon)
        End Function
    End Class
End Namespace

Namespace MetroFramework.Forms
    Public Class MetroForm
        Inherits Form
        Private formTheme As MetroThemeStyle

        Public Sub New()
            ' The form draws its own title
            Me.FormBorderStyle = FormBorderStyle.None
        End Sub

        Public Property Theme As MetroThemeStyle
            Get
                Return Me.formTheme
            End Get
            Set(value As MetroThemeStyle)
                Me.formTheme = value
                MetroPaint.ApplyTheme(Me, value)
            End Set
        End Property

        Public Property Style As MetroColorStyle

        ' A band in the Style colour along the top, and the Text under it as title
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using band As New SolidBrush(Color.FromName(Me.Style.ToString()))
                e.Graphics.FillRectangle(band, 0, 0, Me.Width, 5)
            End Using
            Using title As New Font(Me.Font.FontFamily, 24, GraphicsUnit.Pixel)
                TextRenderer.DrawText(e.Graphics, Me.Text, title, New Point(20, 20), Me.ForeColor)
            End Using
        End Sub
    End Class
End Namespace

Namespace MetroFramework.Controls
    Public Class MetroButton
        Inherits Button
        Private buttonTheme As MetroThemeStyle

        Public Property Theme As MetroThemeStyle
            Get
                Return Me.buttonTheme
            End Get
            Set(value As MetroThemeStyle)
                Me.buttonTheme = value
                MetroPaint.ApplyTheme(Me, value)
            End Set
        End Property

        ' Whether the button takes the focus
        Public Property UseSelectable As Boolean
            Get
                Return Me.GetStyle(ControlStyles.Selectable)
            End Get
            Set(value As Boolean)
                Me.SetStyle(ControlStyles.Selectable, value)
            End Set
        End Property
    End Class

    Public Class MetroLabel
        Inherits Label
        Private labelTheme As MetroThemeStyle
        Private labelSize As MetroLabelSize

        Public Property Theme As MetroThemeStyle
            Get
                Return Me.labelTheme
            End Get
            Set(value As MetroThemeStyle)
                Me.labelTheme = value
                MetroPaint.ApplyTheme(Me, value)
            End Set
        End Property

        ' Tall gives a larger font
        Public Property FontSize As MetroLabelSize
            Get
                Return Me.labelSize
            End Get
            Set(value As MetroLabelSize)
                Me.labelSize = value
                Me.Font = New Font(Me.Font.FontFamily, If(value = MetroLabelSize.Tall, 18, 14), GraphicsUnit.Pixel)
            End Set
        End Property
    End Class
End Namespace
