Imports System.Drawing

Public Class EventArguments


    ''' <summary>
    ''' Holds the size a pay line asks to be resized to, together with a Handled flag. Until a
    ''' handler or the raiser sets them, the size is 0 by 0 and the flag is False.
    ''' </summary>
    Public Class PayLineAboutToResizeEventArgs
        Inherits EventArgs

        Private _handled As Boolean = False
        Private _requestedSize As Size = New Size(0, 0)

        Sub New()

        End Sub

        Public Property RequestedSize As Size
            Get
                Return _requestedSize
            End Get
            Set(ByVal value As Size)
                _requestedSize = value
            End Set
        End Property

        Public Property Handled As Boolean
            Get
                ' _Handled refers to the _handled field, because Visual Basic names are not
                ' case-sensitive.
                Return _Handled
            End Get
            Set(ByVal value As Boolean)
                _Handled = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Carries only a Handled flag, with no size. It starts as False.
    ''' </summary>
    Public Class PayLineUnitBaseChangingEventArgs
        Inherits EventArgs

        Private _handled As Boolean = False

        Sub New()

        End Sub

        Public Property Handled As Boolean
            Get
                Return _Handled
            End Get
            Set(ByVal value As Boolean)
                _Handled = value
            End Set
        End Property

    End Class


End Class
