' Members that InitializeComponent and the other pieces use and no piece of this report declares.
Partial Public Class arpavad14
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' lk: the IGrid1 row FetchData hands over next; ll: the page counter of PageEnd.
    ''' </summary>
    Dim lk%
    Dim ll%

End Class
