Option Strict On
Option Explicit On


Namespace EmagazineService
    
    ''' <summary>
    ''' XmlSerializer writes the three properties as child elements in the order given by their
    ''' Order values 0, 1, 2, under the namespace named in XmlTypeAttribute. Every property setter
    ''' raises PropertyChanged, so data-bound controls refresh when a value is assigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Bookauthor
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The backing fields hold the real values. Code inside the class that writes these fields
        ''' directly skips the change notification.
        ''' </summary>
        Private authorField As String
        
        Private titleField As String
        
        Private bookidField As Integer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property author() As String
            Get
                Return Me.authorField
            End Get
            Set
                Me.authorField = value
                ' The event is raised after the field is stored, so handlers that read the
                ' property see the new value. It fires even when the assigned value equals the old
                ' one.
                Me.RaisePropertyChanged("author")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("title")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property bookid() As Integer
            Get
                Return Me.bookidField
            End Get
            Set
                Me.bookidField = value
                Me.RaisePropertyChanged("bookid")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the delegate field Visual Basic generates for the event.
            ' Copying it to a local means a handler removed between the check and the call cannot
            ' leave a null invocation.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers nothing is raised.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
