Imports System.IO

Public Class MemorialCommandTests

    ''' <summary>
    ''' The stand-in CAD loads each version and runs its MEMORIALINCRA command, which
    ''' shows the memorial window modally and returns once it is closed.
    ''' </summary>
    <Theory>
    <InlineData("MEMORIALINCRA.dll", "MEMORIALINCRA")>
    <InlineData("App.dll", "FormMEMORIALINCRA")>
    Public Sub CommandShowsMemorialWindowModally(plugin As String, formAssembly As String)
        Host.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, plugin))
        Using windows As New ModalWindows(Sub(f) f.Close())
            Assert.True(Host.Run("MEMORIALINCRA"))
            Dim memorial As Form = windows.Seen.Single()
            Assert.Equal("MEMORIALINCRA.FormMEMORIALINCRA", memorial.GetType().FullName)
            Assert.Equal(formAssembly, memorial.GetType().Assembly.GetName().Name)
            Assert.Equal("MEMORIAL INCRA", memorial.Text)
            Assert.False(memorial.Visible)
        End Using
    End Sub

End Class
