Imports Xceed.Grid
Imports Xceed.Chart
Imports System.Data.SqlClient
Imports Xceed.Editors
Imports Xceed.Grid.DataCards
Imports System.Windows.Forms
Imports Syncfusion.Diagram.Base
Imports System.Reflection
Imports System.Web.Services.Description
Imports Syncfusion.Windows.Forms
Imports System.CodeDom


Partial Module Module1

End Module
