' Checks that required text and combo boxes are not blank, collects one line for each empty field,
' and throws a single exception that carries all of them. ValidatedElement pairs a display name
' with the control to check, and ValidateFormElements accepts any number of these pairs.
Imports System.Windows.Forms
Imports System.Windows.Forms.ComboBox

Module mdlFormHelper

    Public Class ValidatedElement
        Private _Name As String
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set

        End Property

        Private _Element
        Public Property Element() As Object
            Get
                Return _Element
            End Get
            Set(ByVal value As Object)
                _Element = value
            End Set
        End Property

        Sub New(ByVal strName As String, ByVal oElement As Object)
            ' Colons are removed so that a label caption can serve as the name; "Serial No:"
            ' becomes "Serial No".
            Name = strName.Replace(":", "")
            Element = oElement
        End Sub

    End Class

    Public Sub ValidateFormElements(ByVal ParamArray arrFormObjects() As ValidatedElement)
        Dim strError As String = String.Empty
        For Each oOBj As ValidatedElement In arrFormObjects
            ' Only exact TextBox and ComboBox types are checked, and other elements pass without
            ' error. Text made only of whitespace counts as empty.
            If oOBj.Element.GetType Is GetType(TextBox) Then
                If String.IsNullOrWhiteSpace(CType(oOBj.Element, TextBox).Text) Then strError &= String.Format("Text field ({0}) is empty.{1}", oOBj.Name, vbNewLine)
            ElseIf oOBj.Element.GetType Is GetType(ComboBox) Then
                If String.IsNullOrWhiteSpace(CType(oOBj.Element, ComboBox).Text) Then strError &= String.Format("Combo field ({0}) is empty.{1}", oOBj.Name, vbNewLine)
            End If
        Next
        ' Nothing is thrown when no elements are passed or no field is blank. Otherwise the
        ' Exception message lists each empty field on its own line.
        If Not String.IsNullOrWhiteSpace(strError) Then Throw New Exception(strError)
    End Sub

End Module
