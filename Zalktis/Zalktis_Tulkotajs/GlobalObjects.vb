Namespace Zalktis_Tulkotajs
    ''' <summary>
    ''' Settings shared by the translated texts of the program.
    ''' </summary>
    Friend Class GlobalObjects
        ''' <summary>
        ''' Makes resources (such as a report's designer resources) be read in the culture the program
        ''' formats its numbers and dates with. araploksne calls it before it builds its layout.
        ''' </summary>
        Friend Shared Sub ResourcesCulture()
            System.Threading.Thread.CurrentThread.CurrentUICulture = System.Globalization.CultureInfo.CurrentCulture
        End Sub
    End Class
End Namespace
