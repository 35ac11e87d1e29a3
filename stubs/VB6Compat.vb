' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (Microsoft.VisualBasic.Compatibility.dll, which
' Mono does not have): the VB6 control arrays the designers create and the Support functions the code
' calls as VB6.FontChangeName / FontChangeSize / PixelsToTwipsX/Y / TwipsToPixelsX/Y.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>The common part of the control arrays: index to element, and the routed events.</summary>
    Public MustInherit Class BaseControlArray(Of T As Class)
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly elements As New Dictionary(Of Short, T)

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            elements(Index) = o
            HookUpEvents(o)
        End Sub

        ''' <summary>The index the element was registered with; -1 if it is not in the array.</summary>
        Public Function GetIndex(ByVal o As Object) As Short
            For Each kv As KeyValuePair(Of Short, T) In elements
                If kv.Value Is o Then Return kv.Key
            Next
            Return -1
        End Function

        ''' <summary>The element at Index, or Nothing if no element has that index.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Dim o As T = Nothing
                elements.TryGetValue(Index, o)
                Return o
            End Get
        End Property

        Protected Overridable Sub HookUpEvents(ByVal o As T)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits BaseControlArray(Of TextBox)
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        ''' <summary>
        ''' Only Enter and Leave are routed here, whereas the library's TextBoxArray also raises the
        ''' other TextBox events of its elements.
        ''' </summary>
        Protected Overrides Sub HookUpEvents(ByVal o As TextBox)
            AddHandler o.Enter, Sub(s, e) RaiseEvent Enter(s, e)
            AddHandler o.Leave, Sub(s, e) RaiseEvent Leave(s, e)
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray(Of Label)
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class GroupBoxArray
        Inherits BaseControlArray(Of GroupBox)
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class ListBoxArray
        Inherits BaseControlArray(Of ListBox)
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class ComboBoxArray
        Inherits BaseControlArray(Of ComboBox)
        Public Event TextChanged As EventHandler
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As ComboBox)
            AddHandler o.TextChanged, Sub(s, e) RaiseEvent TextChanged(s, e)
            AddHandler o.Enter, Sub(s, e) RaiseEvent Enter(s, e)
            AddHandler o.Leave, Sub(s, e) RaiseEvent Leave(s, e)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits BaseControlArray(Of Button)
        Public Event Click As EventHandler
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As Button)
            AddHandler o.Click, Sub(s, e) RaiseEvent Click(s, e)
            AddHandler o.Enter, Sub(s, e) RaiseEvent Enter(s, e)
            AddHandler o.Leave, Sub(s, e) RaiseEvent Leave(s, e)
        End Sub
    End Class

    Public Class ToolStripMenuItemArray
        Inherits BaseControlArray(Of ToolStripMenuItem)
        Public Event Click As EventHandler

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As ToolStripMenuItem)
            AddHandler o.Click, Sub(s, e) RaiseEvent Click(s, e)
        End Sub
    End Class

    Public Module Support
        ''' <summary>
        ''' The library's Support functions take twips per pixel from the display's actual
        ''' resolution, but this stub fixes it at 15, so its conversions differ from the library on
        ''' screens not at 96 DPI.
        ''' </summary>
        Private Const TwipsPerPixel As Double = 15 ' 1440 twips per inch at 96 pixels per inch

        Public Function FontChangeName(ByVal CurrentFont As Font, ByVal Name As String) As Font
            Return New Font(Name, CurrentFont.Size, CurrentFont.Style, CurrentFont.Unit)
        End Function

        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return New Font(CurrentFont.FontFamily, Size, CurrentFont.Style, CurrentFont.Unit)
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixel
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixel
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X / TwipsPerPixel
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y / TwipsPerPixel
        End Function
    End Module

End Namespace
