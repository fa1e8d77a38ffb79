Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Script.Serialization
Imports Newtonsoft.Json
Imports System.Web.Services
Imports Newtonsoft.Json.Linq
Imports System.Security.Cryptography
Imports System.Web.Script.Services

Partial Class PharmacyStore_AbcClassUpdation
    Inherits System.Web.UI.Page
End Class
