' Removes IsCollapsed, BorderStyle and Size from the design-time property list after the base
' designer has filtered it.
Option Compare Text

Imports System
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

Public Class vsCollapsibleSplitterDesigner
    Inherits ControlDesigner

    Protected Overrides Sub PreFilterProperties(ByVal properties As System.Collections.IDictionary)
        MyBase.PreFilterProperties(properties)
        properties.Remove("IsCollapsed")
        properties.Remove("BorderStyle")
        properties.Remove("Size")
    End Sub
End Class
