Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO.Ports




Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Variàveis Globais"
    '::::::::::::::::::::::::::::::INICIO: Variáveis globais::::::::::::::::::::::::::::::

#End Region
End Class
