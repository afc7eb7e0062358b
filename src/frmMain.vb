' On load, reads a panel name and an action from the command line and, when both are given, sets
' that panel's visible element in its XML file to True for "show" or False for any other action,
' then saves the file and exits.
Imports System
Public Class frmMain
    Private panel As String = String.Empty
    Private accion As String = String.Empty

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Index 0 holds the executable path, so both arguments exist only when the length exceeds
        ' two.
        If Environment.GetCommandLineArgs.Length > 2 Then
            panel = Environment.GetCommandLineArgs(1)
            accion = Environment.GetCommandLineArgs(2)
        End If

        If Not String.IsNullOrEmpty(panel) And Not String.IsNullOrEmpty(accion) Then
            EjecutaAccion()
        End If
    End Sub

    Private Sub EjecutaAccion()
        Try

            'Comprobamos si existe el fichero xml
            If System.IO.File.Exists(String.Format("C:\DalvifenTotem\xml\{0}.xml", panel)) Then
                Dim xmlDocument As New System.Xml.XmlDocument
                xmlDocument.Load(String.Format("C:\DalvifenTotem\xml\{0}.xml", panel))

                ' Matches a panel element whose nombre child equals the argument, quoted inside
                ' the XPath text.
                Dim nodoVisibilidad As System.Xml.XmlNode = xmlDocument.SelectSingleNode(String.Format("//panel[nombre='{0}']/visible", panel))

                If Not nodoVisibilidad Is Nothing AndAlso Not nodoVisibilidad.InnerText Is Nothing Then
                    If accion = "show" Then
                        nodoVisibilidad.InnerText = "True"
                    Else
                        nodoVisibilidad.InnerText = "False"
                    End If
                End If

                ' Saves even when no node matched, rewriting the file with its content unchanged.
                xmlDocument.Save(String.Format("C:\DalvifenTotem\xml\{0}.xml", panel))
                xmlDocument = Nothing

                ' Reached only after a successful save; a missing file or a caught exception
                ' leaves the form open, the exception's message in its text box.
                Application.Exit()
            End If

        Catch ex As Exception
            Debug.Print(ex.Message)
            ' Keeps the form open with the error message in its text box.
            TextBox1.Text = ex.Message
        End Try
    End Sub
End Class
