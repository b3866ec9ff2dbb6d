' Stand-in for the part of System.Web.UI.WebControls.GridView in which Mono differs: Mono gives a
' data row the index within its page as the data source index, where ASP.NET gives the index within
' all the bound data. The page numbers its rows (Sl#) from GridViewRow.DataItemIndex, so page 2 starts
' at 16. The page's "New GridView()" in Namespace ASP finds this class.
Namespace ASP

    Public Class GridView
        Inherits System.Web.UI.WebControls.GridView

        Protected Overrides Function CreateRow(ByVal rowIndex As Integer, ByVal dataSourceIndex As Integer, ByVal rowType As DataControlRowType, ByVal rowState As DataControlRowState) As GridViewRow
            If rowType = DataControlRowType.DataRow AndAlso AllowPaging Then
                dataSourceIndex += PageIndex * PageSize
            End If
            Return MyBase.CreateRow(rowIndex, dataSourceIndex, rowType, rowState)
        End Function

    End Class

End Namespace
