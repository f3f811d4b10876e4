''' <summary>
''' Assigns DSTextBoxDesigner as the design-time designer for 密码框.
''' </summary>
<Designer(GetType(DSTextBoxDesigner))>
Public Class 密码框

End Class
