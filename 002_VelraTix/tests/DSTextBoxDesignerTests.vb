Public Class DSTextBoxDesignerTests

    ''' <summary>
    ''' On a design surface the designer takes the control, sites the inner box for direct
    ''' editing and keeps the FilterAttributes names off the property list.
    ''' </summary>
    <Fact>
    Public Sub DesignSurfaceUsesTheDesigner()
        Using Surface As New DesignSurface(GetType(Form))
            Dim Host = CType(Surface.GetService(GetType(IDesignerHost)), IDesignerHost)
            Dim Box = CType(Host.CreateComponent(GetType(VelraTix.密码框)), VelraTix.密码框)
            Assert.IsType(Of VelraTix.DSTextBoxDesigner)(Host.GetDesigner(Box))
            Assert.Equal("TextBox1", Box.TB.Site.Name)
            Dim Properties = TypeDescriptor.GetProperties(Box)
            Assert.Null(Properties("BackColor"))
            Assert.Null(Properties("TabIndex"))
            Assert.NotNull(Properties("Size"))
        End Using
    End Sub
End Class
