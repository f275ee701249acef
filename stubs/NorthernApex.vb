' Stand-in for the maker's shared library (namespace NorthernApex), which can't be had: the logger, the message
' box, the form validator, the house style, the on-screen keyboard button and the logo control, with only the
' members the forms call.
Namespace NorthernApex
    Public Class Logger
        Public Enum LogLevel
            Debug
            Info
            [Error]
        End Enum

        ' Appends each message at or above its level to the log file in the program's folder.
        Public Class FileLogger
            Friend Shared ReadOnly LogPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppLogger.log")
            Private ReadOnly _level As LogLevel

            Public Sub New(level As LogLevel)
                _level = level
            End Sub

            Friend Sub Write(level As LogLevel, text As String)
                If level >= _level Then File.AppendAllText(LogPath, String.Format("{0:yyyy-MM-dd HH:mm:ss} {1} {2}{3}", DateTime.Now, level, text, Environment.NewLine))
            End Sub
        End Class

        Public Class AppLogger
            Private Shared ReadOnly Loggers As New List(Of FileLogger)

            Public Shared Sub Clear()
                SyncLock Loggers
                    Loggers.Clear()
                End SyncLock
            End Sub

            Public Shared Sub Add(logger As FileLogger)
                SyncLock Loggers
                    Loggers.Add(logger)
                End SyncLock
            End Sub

            ' Formats the message once and hands it to each logger.
            Public Shared Sub LogMsg(level As LogLevel, format As String, ParamArray args() As Object)
                Dim text As String = String.Format(format, args)
                SyncLock Loggers
                    For Each logger In Loggers
                        logger.Write(level, text)
                    Next
                End SyncLock
            End Sub
        End Class
    End Class

    ' The on-screen keyboard is the operating system's program; this plain button only puts the focus on
    ' FocusControl.
    Public Class OnScreenKeyboardButton
        Inherits Button

        Public Property FocusControl As Control

        Public Sub New()
            Text = "Kbd"
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If FocusControl IsNot Nothing Then FocusControl.Focus()
        End Sub
    End Class

    ' The maker's logo control; the art is missing, so it stays blank.
    Public Class NorthernApexRFIDLogo225x133
        Inherits UserControl
    End Class
End Namespace

Namespace NorthernApex.Windows.Forms
    Public Class BigMessageBox
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton, options As MessageBoxOptions) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton, options)
        End Function
    End Class

    ' Keeps one regular-expression rule a control; an invalid control shows the rule's message beside it.
    Public Class FormValidator
        Private ReadOnly _rules As New Dictionary(Of Control, Tuple(Of String, String, Boolean))
        Private ReadOnly _errors As New ErrorProvider

        Public Sub AddCustomRegEx(control As Control, pattern As String, message As String, allowEmpty As Boolean)
            _rules(control) = Tuple.Create(pattern, message, allowEmpty)
        End Sub

        ' Valid when the text matches the pattern; an empty text is valid only when the rule allows it.
        Public Function IsControlValid(control As Control) As Boolean
            Dim rule = _rules(control)
            Dim valid As Boolean = If(control.Text = "", rule.Item3, Regex.IsMatch(control.Text, rule.Item1))
            _errors.SetError(control, If(valid, "", rule.Item2))
            Return valid
        End Function
    End Class

    ' The maker's house style can't be had; the designer's look stays as it is.
    Public Class ControlApp
        Public Shared Sub InitializeStyle(form As Form)
        End Sub
    End Class
End Namespace
