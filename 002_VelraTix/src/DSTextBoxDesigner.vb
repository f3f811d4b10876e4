' Design-time designer for the 密码框 control. When attached, it keeps a reference to the control,
' lets its inner TB be edited in the designer, and hides a fixed set of properties from the
' property grid.
Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design

Public Class DSTextBoxDesigner
    Inherits ControlDesigner

    Private MyControl As VelraTix.密码框
    ''' <summary>
    ''' Property names taken off the property grid; a name that is not in the dictionary is simply
    ''' skipped by Remove.
    ''' </summary>
    Private FilterAttributes As String() = {"AutoValidate", "AutoScaleDimensions", "BindingContext", "CurrentAutoScaleDimensions", "AutoScroll", "AutoScrollMargin", "AutoScrollPosition", "AutoScrollMinSize", "DockPadding", "AllowDrop", "AutoScrollOffset", "BackColor", "CausesValidation", "Margin", "MaximumSize", "MinimumSize", "TabIndex", "TabStop", "UseWaitCursor", "PreferredSize", "Padding", "AutoSize", "AutoSizeMode", "BorderStyle", "Modifiers", "RightToLeft", "AccessibleDescription", "AccessibleName", "AccessibleRole"}


    Public Overrides Sub Initialize(component As IComponent)
        MyBase.Initialize(component)
        ' The component is converted to 密码框 here, so this designer only works when attached to
        ' that control type.
        MyControl = component
        ' Makes the inner TB selectable and editable on the design surface under the name
        ' "TextBox1".
        EnableDesignMode(MyControl.TB, "TextBox1")
    End Sub

    ''' <summary>
    ''' Keeps the properties listed in FilterAttributes off the designer's property list.
    ''' </summary>
    Protected Overrides Sub PreFilterProperties(properties As IDictionary)
        ' The base call runs first so the properties it adds are already present when the listed
        ' names are removed.
        MyBase.PreFilterProperties(properties)
        For Each PropertyName As String In FilterAttributes
            properties.Remove(PropertyName)
        Next
    End Sub
End Class
