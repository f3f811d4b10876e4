''' <summary>
''' Hosts a 密码框 on a DesignSurface, as a form designer would, and prints what its designer does;
''' then shows one on a small form at run time.
''' </summary>
Module Program
    Sub Main()
        Using Surface As New DesignSurface(GetType(Form))
            Dim Host = CType(Surface.GetService(GetType(IDesignerHost)), IDesignerHost)
            Dim Box = CType(Host.CreateComponent(GetType(VelraTix.密码框)), VelraTix.密码框)
            Dim Designer = Host.GetDesigner(Box)
            Console.WriteLine("designer: " & Designer.GetType().FullName)
            Console.WriteLine("inner box sited as: " & Box.TB.Site.Name)
            Dim Filtered = CType(GetType(VelraTix.DSTextBoxDesigner).GetField("FilterAttributes", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Designer), String())
            Dim Properties = TypeDescriptor.GetProperties(Box)
            Dim Shown = Filtered.Where(Function(Name) Properties(Name) IsNot Nothing).ToArray()
            Console.WriteLine("FilterAttributes names still in the property list: " & If(Shown.Length = 0, "none", String.Join(", ", Shown)))
        End Using

        Dim Window As New Form With {.Text = "密码框", .ClientSize = New Drawing.Size(160, 40)}
        Dim PasswordBox As New VelraTix.密码框 With {.Location = New Drawing.Point(20, 10)}
        Window.Controls.Add(PasswordBox)
        ' Type into the box; the window closes itself after ten seconds.
        Dim Closer As New Timer With {.Interval = 10000, .Enabled = True}
        AddHandler Closer.Tick, Sub() Window.Close()
        Application.Run(Window)
        Console.WriteLine("typed into the form's 密码框: shows " & New String(PasswordBox.TB.PasswordChar, PasswordBox.TB.TextLength) & ", holds " & PasswordBox.TB.Text)
    End Sub
End Module
