' A plain stand-in for Microsoft.Office.Interop.Word, with only the members that the program
' calls. Word cannot run here and its mail merge is not rebuilt: the calls are taken and kept.
Namespace Microsoft.Office.Interop.Word

    Public Enum WdMailMergeMainDocType
        wdMailingLabels
    End Enum

    Public Enum WdMailMergeDestination
        wdSendToNewDocument
    End Enum

    Public Enum WdWordDialog
        wdDialogMailMergeInsertAddressBlock
    End Enum

    <System.Runtime.InteropServices.ProgId("Word.Application")> _
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Documents As New Documents

        Public ReadOnly Property Dialogs(ByVal which As WdWordDialog) As Dialog
            Get
                Return New Dialog
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class Documents
        Public Function Add() As Document
            Return New Document
        End Function
    End Class

    Public Class Document
        Public ReadOnly Property MailMerge As New MailMerge

        Public Sub Close()
        End Sub
    End Class

    Public Class MailMerge
        Public Property MainDocumentType As WdMailMergeMainDocType
        Public Property Destination As WdMailMergeDestination

        Public Sub OpenDataSource(ByVal Name As String)
        End Sub

        Public Sub Execute()
        End Sub
    End Class

    Public Class Dialog
        ''' <summary>No dialog can be shown by the stand-in: it answers as a cancelled one, 0.</summary>
        Public Function Show() As Integer
            Return 0
        End Function
    End Class

End Namespace
