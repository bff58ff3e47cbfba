Imports WagoModbusNet.ModbusTCP
Imports System.xml.XPath
Imports System.Deployment.Application
Imports java.sql
Imports System.Data.SqlClient
Imports System.drawing.printing
Imports System.drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Net.Mail

Partial Public Class Main

    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region


End Class
