''' <summary>
''' A string-to-string dictionary on DictionaryBase whose keys must be strings of at most 5
''' characters and whose values must be strings of at most 20. The typed members forward to the
''' inner Dictionary. DictionaryBase calls OnValidate and then OnInsert, OnSet or OnRemove before
''' changing the table, so a failed check throws ArgumentException and leaves the contents
''' unchanged. Because both hooks check, the key checks run twice per change.
''' </summary>
Public Class ShortStringDictionary
    Inherits System.Collections.DictionaryBase
    Default Public Property Item(ByVal key As String) As String
        Get
            ' A missing key is read through the inner Hashtable, which returns Nothing rather than
            ' throwing.
            Return CStr(Dictionary(key))
        End Get
        Set(ByVal Value As String)
            ' Assignment replaces any existing value and, unlike Add, does not fail on a duplicate
            ' key.
            Dictionary(key) = Value
        End Set
    End Property
    Public ReadOnly Property Keys() As System.Collections.ICollection
        Get
            Return Dictionary.Keys
        End Get
    End Property
    Public ReadOnly Property Values() As System.Collections.ICollection
        Get
            Return Dictionary.Values
        End Get
    End Property
    Public Sub Add(ByVal key As String, ByVal value As String)
        ' After the validation hooks pass, the underlying Hashtable.Add still throws
        ' ArgumentException for a key that is already present.
        Dictionary.Add(key, value)
    End Sub
    Public Function Contains(ByVal key As String) As Boolean
        Return Dictionary.Contains(key)
    End Function
    Public Sub Remove(ByVal key As String)
        Dictionary.Remove(key)
    End Sub

    Protected Overrides Sub OnInsert(ByVal key As Object, _
        ByVal value As Object)
        ' The runtime type must be exactly String. A Nothing key makes GetType throw
        ' NullReferenceException before any ArgumentException can be raised.
        If key.GetType IsNot System.Type.GetType("System.String") Then
            Throw New ArgumentException("key must be of type String.", "key")
        Else
            Dim keyx As String = CStr(key)
            ' The limit is inclusive: "abcde" (5 characters) passes and "abcdef" (6) throws.
            If keyx.Length > 5 Then
                Throw New ArgumentException( _
                    "key must be no more than 5 characters in length.", _
                    "key")
            End If
        End If

        If value.GetType IsNot System.Type.GetType("System.String") Then
            Throw New ArgumentException("value must be of type String.", _
                "value")
        Else
            Dim valuex As String = CStr(value)
            ' A 20-character value passes; one of 21 characters throws.
            If valuex.Length > 20 Then
                Throw New ArgumentException( _
                    "value must be no more than 20 characters in length.", "value")
            End If
        End If
    End Sub

    ''' <summary>
    ''' This checks the key only and does not inspect the value being removed.
    ''' </summary>
    Protected Overrides Sub OnRemove(ByVal key As Object, _
        ByVal value As Object)
        If key.GetType IsNot System.Type.GetType("System.String") Then
            Throw New ArgumentException("key must be of type String.", _
                "key")
        Else
            Dim keyx As String = CStr(key)
            If keyx.Length > 5 Then
                Throw New ArgumentException( _
                    "key must be no more than 5 characters in length.", _
                    "key")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only newValue is checked. oldValue is ignored, so an existing entry's length never blocks
    ''' its replacement.
    ''' </summary>
    Protected Overrides Sub OnSet(ByVal key As Object, _
        ByVal oldValue As Object, ByVal newValue As Object)
        If key.GetType IsNot System.Type.GetType("System.String") Then
            Throw New ArgumentException("key must be of type String.", _
                "key")
        Else
            Dim keyx As String = CStr(key)
            If keyx.Length > 5 Then
                Throw New ArgumentException( _
                    "key must be no more than 5 characters in length.", _
                    "key")
            End If
        End If

        ' The same exact-type and 20-character rules apply as in OnInsert, so assignment cannot
        ' bypass the limits enforced by Add.
        If newValue.GetType IsNot System.Type.GetType("System.String") Then
            Throw New ArgumentException("newValue must be of type String.", "newValue")
        Else
            Dim valuex As String = CStr(newValue)
            If valuex.Length > 20 Then
                Throw New ArgumentException( _
                    "newValue must be no more than 20 characters in length.", _
                    "newValue")
            End If
        End If
    End Sub

    Protected Overrides Sub OnValidate(ByVal key As Object, _
        ByVal value As Object)
        If key.GetType IsNot System.Type.GetType("System.String") Then
            Throw New ArgumentException("key must be of type String.", _
                "key")
        Else
            Dim keyx As String = CStr(key)
            If keyx.Length > 5 Then
                Throw New ArgumentException( _
                    "key must be no more than 5 characters in length.", _
                    "key")
            End If
        End If

        If value.GetType IsNot System.Type.GetType("System.String") Then
            Throw New ArgumentException("value must be of type String.", _
                "value")
        Else
            Dim valuex As String = CStr(value)
            If valuex.Length > 20 Then
                Throw New ArgumentException( _
                    "value must be no more than 20 characters in length.", "value")
            End If
        End If
    End Sub
End Class
