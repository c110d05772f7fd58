' Example: the sentence converter on its own. It fills the reply's <AM> marker from the sentence.
Module Example
    Sub Main()
        Dim Trans As New WindowsControlLibrary1.AM_ARE_Trans
        Trans.Text2.Text = "I AM TIRED OF WAITING"
        Trans.Text1.Text = "WHY ARE YOU <AM>?"
        Trans.AM_ARE_QES()
        Console.WriteLine(Trans.Text1.Text)
    End Sub
End Module
