' Declares a web page class with two public string fields and defines no behavior of its own.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.Services
Imports System.Drawing.Color

Partial Public Class EMR_OperationNotes
    Inherits System.Web.UI.Page

#Region "Private Data Members/Variables"

    Public Str_DPCodes As String
    Public tblMedi As String
#End Region

End Class
