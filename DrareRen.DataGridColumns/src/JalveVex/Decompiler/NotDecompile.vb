' Defines an empty marker attribute that carries no data, so only its presence matters.
Imports System.Reflection

Namespace JalveVex.Decompiler

    ''' <summary>
    ''' Applying it to other targets, such as methods or properties, fails at compile time.
    ''' </summary>
    <System.AttributeUsage(AttributeTargets.Assembly Or AttributeTargets.Class)> _
    Public Class NotDecompile
        Inherits System.Attribute

    End Class

End Namespace
