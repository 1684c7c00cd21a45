' Stand-in for Acrobat's ActiveX viewer control (AxAcroPDFLib.AxAcroPDF), which can't be had here:
' a plain control with only what Form1 and its designer use. It shows the name of the file it was given.
Namespace AxAcroPDFLib

    Public Class AxAcroPDF
        Inherits System.Windows.Forms.Label
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Function LoadFile(ByVal fileName As String) As Boolean
            Text = fileName
            Return True
        End Function

        Public Sub setView(ByVal viewMode As String)
        End Sub

        Public Sub setLayoutMode(ByVal layoutMode As String)
        End Sub

        Public Sub gotoFirstPage()
        End Sub
    End Class

End Namespace
