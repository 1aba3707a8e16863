' Stand-in for Itboy.Components.Validator, an outside form-validation component that no package
' registry serves. Written from the program's designers: each control gets its checks with
' SetType and the Set...Message/SetRegularExpression/SetComparedControl/SetCompareOperator
' calls; Validate runs them all, marks each failing control with its message and focuses the
' first one.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace Itboy.Components
    <Flags()>
    Friend Enum ValidationType
        None = 0
        Required = 1
        RegularExpression = 2
        Compare = 4
    End Enum

    Friend Enum ValidationCompareOperator
        Equal
    End Enum

    Friend Class Validator
        Inherits Component

        Private Class Rule
            Public Type As ValidationType
            Public Pattern As String = ""
            Public PatternMessage As String = ""
            Public RequiredMessage As String = ""
            Public Compared As Control
            Public CompareMessage As String = ""
            Public CompareOperator As ValidationCompareOperator
        End Class

        Private ReadOnly _rules As New Dictionary(Of Control, Rule)
        Private ReadOnly _errors As New ErrorProvider()

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Private Function RuleOf(ByVal c As Control) As Rule
            If Not _rules.ContainsKey(c) Then _rules(c) = New Rule()
            Return _rules(c)
        End Function

        Public Sub SetType(ByVal c As Control, ByVal type As ValidationType)
            RuleOf(c).Type = type
        End Sub

        Public Sub SetRegularExpression(ByVal c As Control, ByVal pattern As String)
            RuleOf(c).Pattern = pattern
        End Sub

        Public Sub SetRegularExpressionMessage(ByVal c As Control, ByVal message As String)
            RuleOf(c).PatternMessage = message
        End Sub

        Public Sub SetRequiredMessage(ByVal c As Control, ByVal message As String)
            RuleOf(c).RequiredMessage = message
        End Sub

        Public Sub SetComparedControl(ByVal c As Control, ByVal compared As Control)
            RuleOf(c).Compared = compared
        End Sub

        Public Sub SetCompareMessage(ByVal c As Control, ByVal message As String)
            RuleOf(c).CompareMessage = message
        End Sub

        Public Sub SetCompareOperator(ByVal c As Control, ByVal op As ValidationCompareOperator)
            RuleOf(c).CompareOperator = op
        End Sub

        ''' <summary>
        ''' Required refuses an empty or blank text; RegularExpression refuses a non-empty text
        ''' that the pattern does not match as a whole; Compare refuses a text that differs from
        ''' the compared control's. Returns True when every control passes.
        ''' </summary>
        Public Function Validate() As Boolean
            Dim first As Control = Nothing
            For Each pair As KeyValuePair(Of Control, Rule) In _rules
                Dim message As String = Check(pair.Key.Text, pair.Value)
                _errors.SetError(pair.Key, If(message, ""))
                If message IsNot Nothing AndAlso first Is Nothing Then first = pair.Key
            Next
            If first IsNot Nothing Then first.Focus()
            Return first Is Nothing
        End Function

        ''' <summary>The failing check's message, or Nothing when the text passes.</summary>
        Private Shared Function Check(ByVal text As String, ByVal r As Rule) As String
            If (r.Type And ValidationType.Required) <> 0 AndAlso text.Trim() = "" Then Return r.RequiredMessage
            If (r.Type And ValidationType.RegularExpression) <> 0 AndAlso text <> "" AndAlso Not Regex.IsMatch(text, "^(?:" & r.Pattern & ")$") Then Return r.PatternMessage
            If (r.Type And ValidationType.Compare) <> 0 AndAlso r.Compared IsNot Nothing AndAlso text <> r.Compared.Text Then Return r.CompareMessage
            Return Nothing
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _errors.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
