''' <summary>
''' class used to store conversation data.
''' </summary>
<System.Diagnostics.DebuggerDisplay("Conversation={Conversation}, PacketCount={PacketCount}")> _
Friend NotInheritable Class ConversationCount(Of A, B)
    Implements IEquatable(Of ConversationCount(Of A, B))

    ''' <summary>
    ''' Assigned only in the constructor. Equals, GetHashCode and ToString read this field directly,
    ''' while they read the other instance's value through its Conversation property.
    ''' </summary>
    Private ReadOnly _Conversation As A
    Public ReadOnly Property Conversation As A
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _Conversation
        End Get
    End Property


    ''' <summary>
    ''' Second component. It takes part in equality and hashing like _Conversation, so two instances
    ''' with the same conversation but different counts are treated as different keys.
    ''' </summary>
    Private ReadOnly _PacketCount As B
    Public ReadOnly Property PacketCount As B
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _PacketCount
        End Get
    End Property

    ' This class has two generic type parameters A and B 
    ' Constructor initializes field values and the type parameters
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New(ByVal Conversation As A, ByVal PacketCount As B)
        ' ReadOnly fields can be assigned only during construction, so an instance keeps the same
        ' two values for its whole life. For a reference type argument, the field holds the
        ' caller's object itself.
        Me._Conversation = Conversation
        Me._PacketCount = PacketCount
    End Sub

    ''' <summary>
    ''' Typed equality. It checks the components in order and returns False at the first mismatch;
    ''' it returns True only when both match. Example: ("a", 3) against ("a", 3) passes both blocks
    ''' and returns True. ("a", 3) against ("a", Nothing) passes the first block and fails the
    ''' second.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overloads Function Equals(ByVal other As ConversationCount(Of A, B)) As Boolean Implements IEquatable(Of ConversationCount(Of A, B)).Equals
        ' Shortcut for null
        If other Is Nothing Then
            ' A null argument is never equal. This also covers the untyped overload when its
            ' TryCast fails.
            Return False
        End If

        With other
            ' Two null components count as a match and fall through to the next block. One null
            ' and one non-null returns False. When A is a value type such as Integer, Is Nothing
            ' is always False, so a zero is compared through Equals like any other value.
            If Me._Conversation Is Nothing Then
                If Not .Conversation Is Nothing Then
                    Return False
                End If
            ElseIf .Conversation Is Nothing Then
                Return False
            ElseIf If(Me._Conversation Is Nothing OrElse .Conversation Is Nothing, False, Not Me._Conversation.Equals(.Conversation)) Then
                ' Both components are non-null when this branch is reached, so the inline If
                ' always reaches Equals. The comparison therefore uses whatever equality the
                ' component type defines.
                Return False
            End If

            ' The same null-aware rule is applied to the count. It runs only after the
            ' conversations have matched.
            If Me._PacketCount Is Nothing Then
                If Not .PacketCount Is Nothing Then
                    Return False
                End If
            ElseIf .PacketCount Is Nothing Then
                Return False
            ElseIf If(Me._PacketCount Is Nothing OrElse .PacketCount Is Nothing, False, Not Me._PacketCount.Equals(.PacketCount)) Then
                Return False
            End If
        End With

        ' Reached only when neither block found a difference.
        Return True
    End Function

    ''' <summary>
    ''' Untyped override, used by Object.Equals and by non-generic collections. TryCast yields
    ''' Nothing for any object that is not a ConversationCount with exactly the same type arguments.
    ''' So a ConversationCount(Of String, Long) is never equal to a ConversationCount(Of String,
    ''' Integer) holding the same values.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function Equals(ByVal other As Object) As Boolean
        Return Me.Equals(TryCast(other, ConversationCount(Of A, B)))
    End Function

    ''' <summary>
    ''' Combines both component hashes so that instances equal under Equals produce equal hashes,
    ''' which Dictionary and HashSet depend on. A null component contributes 0 to its slot.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function GetHashCode() As Integer
        Dim hashCode As Integer = 1549717177
        ' The running value is multiplied before each component is added. The first component is
        ' therefore scaled one extra time, which makes the result depend on component order and
        ' not only on the set of values.
        hashCode = hashCode * -1521134295 + If(Me._Conversation IsNot Nothing, Me._Conversation.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._PacketCount IsNot Nothing, Me._PacketCount.GetHashCode(), 0)
        Return hashCode
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function ToString() As String
        Dim sb As New System.Text.StringBuilder()
        sb.Append("{ ")
        sb.AppendFormat("{0} = {1}, ", "Conversation", _Conversation)
        sb.AppendFormat("{0} = {1} ", "PacketCount", _PacketCount)
        sb.Append("}")
        Return sb.ToString()
    End Function

End Class

''' <summary> 
''' Class used to store data from the Conversation Pattern object 
''' </summary> 
<System.Diagnostics.DebuggerDisplay("p={First}, r={Second}")> _
Friend NotInheritable Class ValuePair(Of A, B)
    Implements IEquatable(Of ValuePair(Of A, B))

    ''' <summary>
    ''' Exposed through the property First. The field name and the property name differ, so use
    ''' First when reading the value from outside the class.
    ''' </summary>
    Private ReadOnly _Pattern As A
    Public ReadOnly Property First As A
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _Pattern
        End Get
    End Property

    ''' <summary>
    ''' Exposed through the property Second. Equality and hashing use this field together with
    ''' _Pattern.
    ''' </summary>
    Private ReadOnly _Reason As B
    Public ReadOnly Property Second As B
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _Reason
        End Get
    End Property

    ' This class has two generic type parameters A and B 
    ' Constructor initializes field values and the type parameters
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New(ByVal Pattern As A, ByVal Reason As B)
        ' Assigned once here. The pair keeps these two values after construction.
        Me._Pattern = Pattern
        Me._Reason = Reason
    End Sub

    ''' <summary>
    ''' Casts and defers to the typed overload. Anything that is not a ValuePair with the same type
    ''' arguments, including Nothing, comes back as False.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function Equals(ByVal other As Object) As Boolean
        Return Me.Equals(TryCast(other, ValuePair(Of A, B)))
    End Function

    ''' <summary>
    ''' Pairwise equality: _Pattern is compared first, then _Reason. Example: ("x", "y") equals
    ''' ("x", "y"). ("x", Nothing) equals ("x", Nothing), because two nulls in the same slot count
    ''' as a match. ("x", "y") does not equal ("x", Nothing).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overloads Function Equals(ByVal other As ValuePair(Of A, B)) As Boolean Implements IEquatable(Of ValuePair(Of A, B)).Equals
        ' Shortcut for null
        If other Is Nothing Then
            Return False
        End If

        With other
            ' A null on both sides passes; a null on exactly one side fails. A value-type argument
            ' is never Nothing, so it always goes to the Equals branch.
            If Me._Pattern Is Nothing Then
                If Not .First Is Nothing Then
                    Return False
                End If
            ElseIf .First Is Nothing Then
                Return False
            ElseIf If(Me._Pattern Is Nothing OrElse .First Is Nothing, False, Not Me._Pattern.Equals(.First)) Then
                Return False
            End If

            ' The reason is checked only after the patterns have matched, following the same null
            ' rules.
            If Me._Reason Is Nothing Then
                If Not .Second Is Nothing Then
                    Return False
                End If
            ElseIf .Second Is Nothing Then
                Return False
            ElseIf If(Me._Reason Is Nothing OrElse .Second Is Nothing, False, Not Me._Reason.Equals(.Second)) Then
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' The seed differs from the other classes in this file. Each component hash is mixed in, in
    ''' field order, with null counting as 0. Equal pairs therefore hash alike, as hashed
    ''' collections require.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function GetHashCode() As Integer
        Dim hashCode As Integer = -1467114741
        hashCode = hashCode * -1521134295 + If(Me._Pattern IsNot Nothing, Me._Pattern.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._Reason IsNot Nothing, Me._Reason.GetHashCode(), 0)
        Return hashCode
    End Function

    ''' <summary>
    ''' Labels the values with the short names "p" and "r", matching the DebuggerDisplay text. For
    ''' example, ("a", "b") renders as "{ p = a, r = b }", and a null value renders as empty text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function ToString() As String
        Dim sb As New System.Text.StringBuilder()
        sb.Append("{ ")
        sb.AppendFormat("{0} = {1}, ", "p", _Pattern)
        sb.AppendFormat("{0} = {1} ", "r", _Reason)
        sb.Append("}")
        Return sb.ToString()
    End Function

End Class

''' <summary> 
''' used to store key/desc pairs 
''' </summary> 
<System.Diagnostics.DebuggerDisplay("key={key}, descrip={descrip}")> _
Friend NotInheritable Class KeyDescription(Of A, B)
    Implements IEquatable(Of KeyDescription(Of A, B))

    ''' <summary>
    ''' Key component. It is compared and hashed first, ahead of _descrip.
    ''' </summary>
    Private ReadOnly _key As A
    Public ReadOnly Property key As A
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _key
        End Get
    End Property

    ''' <summary>
    ''' Description component. Like the key, it takes part in both Equals and GetHashCode, so the
    ''' same key with two descriptions gives two unequal instances.
    ''' </summary>
    Private ReadOnly _descrip As B
    Public ReadOnly Property descrip As B
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _descrip
        End Get
    End Property

    ' This class has two generic type parameters A and B 
    ' Constructor initializes field values and the type parameters
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New(ByVal key As A, ByVal descrip As B)
        ' The only place these fields are written, which keeps the instance fixed after creation.
        Me._key = key
        Me._descrip = descrip
    End Sub

    ''' <summary>
    ''' TryCast returns Nothing for any other type or type arguments, and the typed Equals turns
    ''' that into False.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function Equals(ByVal other As Object) As Boolean
        Return Me.Equals(TryCast(other, KeyDescription(Of A, B)))
    End Function

    ''' <summary>
    ''' Compares key, then description, and stops at the first difference. Example: (80, "http")
    ''' against (80, "HTTP") passes the key check. It then depends on String.Equals, which is
    ''' case-sensitive, so the result is False.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overloads Function Equals(ByVal other As KeyDescription(Of A, B)) As Boolean Implements IEquatable(Of KeyDescription(Of A, B)).Equals
        ' Shortcut for null
        If other Is Nothing Then
            Return False
        End If

        With other
            ' Nulls on both sides match; a null on one side only does not. This lets instances
            ' with a missing key still compare equal to each other.
            If Me._key Is Nothing Then
                If Not .key Is Nothing Then
                    Return False
                End If
            ElseIf .key Is Nothing Then
                Return False
            ElseIf If(Me._key Is Nothing OrElse .key Is Nothing, False, Not Me._key.Equals(.key)) Then
                Return False
            End If

            ' Applied only when the keys matched. It uses the same rules as the key block.
            If Me._descrip Is Nothing Then
                If Not .descrip Is Nothing Then
                    Return False
                End If
            ElseIf .descrip Is Nothing Then
                Return False
            ElseIf If(Me._descrip Is Nothing OrElse .descrip Is Nothing, False, Not Me._descrip.Equals(.descrip)) Then
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Mixes key then description into one hash, with 0 for a null field. Because it reads the same
    ''' fields as Equals, equal instances get the same hash.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function GetHashCode() As Integer
        Dim hashCode As Integer = -1525550021
        hashCode = hashCode * -1521134295 + If(Me._key IsNot Nothing, Me._key.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._descrip IsNot Nothing, Me._descrip.GetHashCode(), 0)
        Return hashCode
    End Function

    ''' <summary>
    ''' For example, key 443 with description "https" gives "{ key = 443, descrip = https }". A null
    ''' description shows as "descrip = ".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function ToString() As String
        Dim sb As New System.Text.StringBuilder()
        sb.Append("{ ")
        sb.AppendFormat("{0} = {1}, ", "key", _key)
        sb.AppendFormat("{0} = {1} ", "descrip", _descrip)
        sb.Append("}")
        Return sb.ToString()
    End Function

End Class

''' <summary>
''' used to store key/desc/total data
''' </summary>
''' <typeparam name="A">Key</typeparam>
''' <typeparam name="B">Descriptive</typeparam>
''' <typeparam name="C">total</typeparam>
<System.Diagnostics.DebuggerDisplay("key={key}, descrip={descrip}, total={total}")> _
Friend NotInheritable Class KeyDescriptionTotal(Of A, B, C)
    Implements IEquatable(Of KeyDescriptionTotal(Of A, B, C))

    ''' <summary>
    ''' Key component, exposed as the property key. It is the first of three fields checked by
    ''' Equals.
    ''' </summary>
    Private ReadOnly _Key As A
    Public ReadOnly Property key As A
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _Key
        End Get
    End Property

    ''' <summary>
    ''' Description component, exposed as descrip. It is checked second.
    ''' </summary>
    Private ReadOnly _Descrip As B
    Public ReadOnly Property descrip As B
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _Descrip
        End Get
    End Property

    ''' <summary>
    ''' Total component, exposed as total. It takes part in equality, so two instances with the same
    ''' key and description but different totals are not equal.
    ''' </summary>
    Private ReadOnly _Total As C
    Public ReadOnly Property total As C
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _Total
        End Get
    End Property

    ' This class has three generic type parameters A, B and C 
    ' Constructor initializes field values and the type parameters
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New(Key1 As A, Description As B, Total As C)
        ' The constructor parameter names (Key1, Description, Total) differ from the property
        ' names, but they map one-to-one in this order.
        Me._Key = Key1
        Me._Descrip = Description
        Me._Total = Total
    End Sub

    ''' <summary>
    ''' Returns False for any object that is not a KeyDescriptionTotal with the same three type
    ''' arguments.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function Equals(ByVal other As Object) As Boolean
        Return Me.Equals(TryCast(other, KeyDescriptionTotal(Of A, B, C)))
    End Function

    ''' <summary>
    ''' Three-stage comparison in field order, returning at the first mismatch. Example: (1, "a", 5)
    ''' against (1, "a", 6) passes the key and description blocks, then fails on total. (1, Nothing,
    ''' 5) against (1, Nothing, 5) returns True.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overloads Function Equals(ByVal other As KeyDescriptionTotal(Of A, B, C)) As Boolean Implements IEquatable(Of KeyDescriptionTotal(Of A, B, C)).Equals
        ' Shortcut for null
        If other Is Nothing Then
            Return False
        End If

        With other
            ' The null-aware match rule also holds for value-type arguments. For them, Is Nothing
            ' is always False, so a total of 0 is compared by value rather than treated as
            ' missing.
            If Me._Key Is Nothing Then
                If Not .key Is Nothing Then
                    Return False
                End If
            ElseIf .key Is Nothing Then
                Return False
            ElseIf If(Me._Key Is Nothing OrElse .key Is Nothing, False, Not Me._Key.Equals(.key)) Then
                Return False
            End If

            ' Reached only when the keys matched.
            If Me._Descrip Is Nothing Then
                If Not .descrip Is Nothing Then
                    Return False
                End If
            ElseIf .descrip Is Nothing Then
                Return False
            ElseIf If(Me._Descrip Is Nothing OrElse .descrip Is Nothing, False, Not Me._Descrip.Equals(.descrip)) Then
                Return False
            End If

            ' Reached only when key and description both matched. This is the last check before
            ' True.
            If Me._Total Is Nothing Then
                If Not .total Is Nothing Then
                    Return False
                End If
            ElseIf .total Is Nothing Then
                Return False
            ElseIf If(Me._Total Is Nothing OrElse .total Is Nothing, False, Not Me._Total.Equals(.total)) Then
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Folds all three fields into the hash in order, each null adding 0. It must keep reading the
    ''' same fields as Equals, or equal instances could land in different buckets.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function GetHashCode() As Integer
        Dim hashCode As Integer = -763147574
        hashCode = hashCode * -1521134295 + If(Me._Key IsNot Nothing, Me._Key.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._Descrip IsNot Nothing, Me._Descrip.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._Total IsNot Nothing, Me._Total.GetHashCode(), 0)
        Return hashCode
    End Function

    ''' <summary>
    ''' Renders all three fields in declaration order, for example "{ key = k1, descrip = first,
    ''' total = 12 }".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function ToString() As String
        Dim sb As New System.Text.StringBuilder()
        sb.Append("{ ")
        sb.AppendFormat("{0} = {1}, ", "key", _Key)
        sb.AppendFormat("{0} = {1}, ", "descrip", _Descrip)
        sb.AppendFormat("{0} = {1} ", "total", _Total)
        sb.Append("}")
        Return sb.ToString()
    End Function

End Class

''' <summary>
''' class used to store Protocol data
''' </summary>
<System.Diagnostics.DebuggerDisplay("protocol={protocol}, packetcount={packetcount}, description={description}")> _
Friend NotInheritable Class ProtocolDescription(Of A, B, C)
    Implements IEquatable(Of ProtocolDescription(Of A, B, C))

    ''' <summary>
    ''' Protocol component, exposed as protocol. It is compared first in Equals.
    ''' </summary>
    Private ReadOnly _Protocol As A
    Public ReadOnly Property protocol As A
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _Protocol
        End Get
    End Property

    ''' <summary>
    ''' Packet count component, exposed as packetcount. It is compared second.
    ''' </summary>
    Private ReadOnly _PacketCount As B
    Public ReadOnly Property packetcount As B
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _PacketCount
        End Get
    End Property

    ''' <summary>
    ''' Description component, exposed as description. It is compared last.
    ''' </summary>
    Private ReadOnly _Description As C
    Public ReadOnly Property description As C
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _Description
        End Get
    End Property

    ' This class has three generic type parameters A, B and C 
    ' Constructor initializes field values and the type parameters
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New(ByVal protocol As A, ByVal PacketCount As B, ByVal Description As C)
        ' Stores the three arguments in the order given. The instance holds these values for its
        ' lifetime.
        Me._Protocol = protocol
        Me._PacketCount = PacketCount
        Me._Description = Description
    End Sub

    ''' <summary>
    ''' Compares protocol, packet count, then description. It returns False on the first field that
    ''' differs, or where only one side is null. Example: ("TCP", 100, "x") against ("TCP", 100,
    ''' "x") returns True, and against ("TCP", 101, "x") it returns False at the count block.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overloads Function Equals(ByVal other As ProtocolDescription(Of A, B, C)) As Boolean Implements IEquatable(Of ProtocolDescription(Of A, B, C)).Equals
        ' Shortcut for null
        If other Is Nothing Then
            Return False
        End If

        With other
            ' Both-null is a match, so two records with no protocol can still be equal if their
            ' other fields agree.
            If Me._Protocol Is Nothing Then
                If Not .protocol Is Nothing Then
                    Return False
                End If
            ElseIf .protocol Is Nothing Then
                Return False
            ElseIf If(Me._Protocol Is Nothing OrElse .protocol Is Nothing, False, Not Me._Protocol.Equals(.protocol)) Then
                Return False
            End If

            ' Runs only once the protocols have matched.
            If Me._PacketCount Is Nothing Then
                If Not .packetcount Is Nothing Then
                    Return False
                End If
            ElseIf .packetcount Is Nothing Then
                Return False
            ElseIf If(Me._PacketCount Is Nothing OrElse .packetcount Is Nothing, False, Not Me._PacketCount.Equals(.packetcount)) Then
                Return False
            End If

            ' Runs only once protocol and count have matched.
            If Me._Description Is Nothing Then
                If Not .description Is Nothing Then
                    Return False
                End If
            ElseIf .description Is Nothing Then
                Return False
            ElseIf If(Me._Description Is Nothing OrElse .description Is Nothing, False, Not Me._Description.Equals(.description)) Then
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Widens the typed overload to Object. A failed TryCast gives Nothing, which the typed
    ''' overload answers with False.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function Equals(ByVal other As Object) As Boolean
        Return Me.Equals(TryCast(other, ProtocolDescription(Of A, B, C)))
    End Function

    ''' <summary>
    ''' Hash over the same three fields that Equals checks, in the same order, with 0 standing in
    ''' for a null field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function GetHashCode() As Integer
        Dim hashCode As Integer = -1288282073
        hashCode = hashCode * -1521134295 + If(Me._Protocol IsNot Nothing, Me._Protocol.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._PacketCount IsNot Nothing, Me._PacketCount.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._Description IsNot Nothing, Me._Description.GetHashCode(), 0)
        Return hashCode
    End Function

    ''' <summary>
    ''' For example, ("UDP", 12, "dns") gives "{ protocol = UDP, packetcount = 12, description = dns
    ''' }".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function ToString() As String
        Dim sb As New System.Text.StringBuilder()
        sb.Append("{ ")
        sb.AppendFormat("{0} = {1}, ", "protocol", _Protocol)
        sb.AppendFormat("{0} = {1}, ", "packetcount", _PacketCount)
        sb.AppendFormat("{0} = {1} ", "description", _Description)
        sb.Append("}")
        Return sb.ToString()
    End Function

End Class

''' <summary>
''' Used to hold pattern and status
''' </summary>
''' <typeparam name="A">Pattern</typeparam>
''' <typeparam name="B">status</typeparam>
<System.Diagnostics.DebuggerDisplay("p={First}, s={Second}")> _
Friend NotInheritable Class SlotPair(Of A, B)
    Implements IEquatable(Of SlotPair(Of A, B))

    ''' <summary>
    ''' Read through First. Together with _Status, this field decides equality and the hash.
    ''' </summary>
    Private ReadOnly _Pattern As A
    Public ReadOnly Property First As A
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _Pattern
        End Get
    End Property

    ''' <summary>
    ''' Read through Second.
    ''' </summary>
    Private ReadOnly _Status As B
    Public ReadOnly Property Second As B
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _Status
        End Get
    End Property

    ' This class has two generic type parameters A and B 
    ' Constructor initializes field values and the type parameters
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New(ByVal Pattern As A, ByVal Status As B)
        ' Single assignment point for both fields.
        Me._Pattern = Pattern
        Me._Status = Status
    End Sub

    ''' <summary>
    ''' Anything that is not a SlotPair with the same type arguments is not equal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function Equals(ByVal other As Object) As Boolean
        Return Me.Equals(TryCast(other, SlotPair(Of A, B)))
    End Function

    ''' <summary>
    ''' _Pattern is compared first, then _Status. Example: ("abc", True) against ("abc", False)
    ''' passes the pattern check and fails on status.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overloads Function Equals(ByVal other As SlotPair(Of A, B)) As Boolean Implements IEquatable(Of SlotPair(Of A, B)).Equals
        ' Shortcut for null
        If other Is Nothing Then
            Return False
        End If

        With other
            ' Two null patterns match; a null on one side only ends the comparison with False.
            If Me._Pattern Is Nothing Then
                If Not .First Is Nothing Then
                    Return False
                End If
            ElseIf .First Is Nothing Then
                Return False
            ElseIf If(Me._Pattern Is Nothing OrElse .First Is Nothing, False, Not Me._Pattern.Equals(.First)) Then
                Return False
            End If

            ' Checked after the pattern matched, with the same null handling.
            If Me._Status Is Nothing Then
                If Not .Second Is Nothing Then
                    Return False
                End If
            ElseIf .Second Is Nothing Then
                Return False
            ElseIf If(Me._Status Is Nothing OrElse .Second Is Nothing, False, Not Me._Status.Equals(.Second)) Then
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Combines pattern then status, with nulls counting as 0, so pairs that are equal under Equals
    ''' also hash equal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function GetHashCode() As Integer
        Dim hashCode As Integer = -1315526070
        hashCode = hashCode * -1521134295 + If(Me._Pattern IsNot Nothing, Me._Pattern.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._Status IsNot Nothing, Me._Status.GetHashCode(), 0)
        Return hashCode
    End Function

    ''' <summary>
    ''' Uses the short labels "p" and "s". For example, ("abc", True) gives "{ p = abc, s = True }".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function ToString() As String
        Dim sb As New System.Text.StringBuilder()
        sb.Append("{ ")
        sb.AppendFormat("{0} = {1}, ", "p", _Pattern)
        sb.AppendFormat("{0} = {1} ", "s", _Status)
        sb.Append("}")
        Return sb.ToString()
    End Function

End Class

''' <summary>
''' class used to store keys and their notes.
''' </summary>
<System.Diagnostics.DebuggerDisplay("key={key}, note={note}")> _
Friend NotInheritable Class KeyNote(Of A, B)
    Implements IEquatable(Of KeyNote(Of A, B))

    ''' <summary>
    ''' Key component. It is compared before the note.
    ''' </summary>
    Private ReadOnly _key As A
    Public ReadOnly Property key As A
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _key
        End Get
    End Property

    ''' <summary>
    ''' Note component. It is part of equality, so one key with two different notes gives two
    ''' unequal instances.
    ''' </summary>
    Private ReadOnly _note As B
    Public ReadOnly Property note As B
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _note
        End Get
    End Property

    ' This class has two generic type parameters A and B 
    ' Constructor initializes field values and the type parameters
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New(ByVal key As A, ByVal note As B)
        ' Written only here, so the key and note cannot change after construction.
        Me._key = key
        Me._note = note
    End Sub

    ''' <summary>
    ''' A TryCast failure becomes Nothing, which the typed overload rejects.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function Equals(ByVal other As Object) As Boolean
        Return Me.Equals(TryCast(other, KeyNote(Of A, B)))
    End Function

    ''' <summary>
    ''' Compares key, then note. Example: ("k", "n") equals ("k", "n"). ("k", Nothing) equals ("k",
    ''' Nothing). ("k", "n") does not equal ("k", Nothing).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overloads Function Equals(ByVal other As KeyNote(Of A, B)) As Boolean Implements IEquatable(Of KeyNote(Of A, B)).Equals
        ' Shortcut for null
        If other Is Nothing Then
            Return False
        End If

        With other
            ' Nulls in the same slot match; one-sided nulls do not. A value-type key is never
            ' Nothing and always goes to Equals.
            If Me._key Is Nothing Then
                If Not .key Is Nothing Then
                    Return False
                End If
            ElseIf .key Is Nothing Then
                Return False
            ElseIf If(Me._key Is Nothing OrElse .key Is Nothing, False, Not Me._key.Equals(.key)) Then
                Return False
            End If

            ' Reached only after the keys matched.
            If Me._note Is Nothing Then
                If Not .note Is Nothing Then
                    Return False
                End If
            ElseIf .note Is Nothing Then
                Return False
            ElseIf If(Me._note Is Nothing OrElse .note Is Nothing, False, Not Me._note.Equals(.note)) Then
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Key and note hashes are combined in order, with 0 for a null field, so equal instances hash
    ''' alike.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function GetHashCode() As Integer
        Dim hashCode As Integer = -1760026471
        hashCode = hashCode * -1521134295 + If(Me._key IsNot Nothing, Me._key.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._note IsNot Nothing, Me._note.GetHashCode(), 0)
        Return hashCode
    End Function

    ''' <summary>
    ''' For example, ("k1", "hello") gives "{ key = k1, note = hello }".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function ToString() As String
        Dim sb As New System.Text.StringBuilder()
        sb.Append("{ ")
        sb.AppendFormat("{0} = {1}, ", "key", _key)
        sb.AppendFormat("{0} = {1} ", "note", _note)
        sb.Append("}")
        Return sb.ToString()
    End Function

End Class

''' <summary>
''' stores key, note and total
''' </summary>
<System.Diagnostics.DebuggerDisplay("key={key}, note={note}, total={total}")> _
Friend NotInheritable Class KeyNoteTotal(Of A, B, C)
    Implements IEquatable(Of KeyNoteTotal(Of A, B, C))

    ''' <summary>
    ''' Key component, checked first in Equals.
    ''' </summary>
    Private ReadOnly _key As A
    Public ReadOnly Property key As A
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _key
        End Get
    End Property

    ''' <summary>
    ''' Note component, checked second.
    ''' </summary>
    Private ReadOnly _note As B
    Public ReadOnly Property note As B
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _note
        End Get
    End Property

    ''' <summary>
    ''' Total component, checked last. Records that differ only in total are not equal.
    ''' </summary>
    Private ReadOnly _total As C
    Public ReadOnly Property total As C
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _total
        End Get
    End Property

    ' This class has three generic type parameters A, B and C 
    ' Constructor initializes field values and the type parameters
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New(ByVal key As A, ByVal note As B, ByVal total As C)
        ' The fields are fixed here for the life of the instance.
        Me._key = key
        Me._note = note
        Me._total = total
    End Sub

    ''' <summary>
    ''' Three blocks, in key, note, total order, each returning False on a mismatch. Example: ("k",
    ''' "n", 3) against ("k", "n", 3) returns True, and against ("k", "m", 3) it returns False at
    ''' the note block without looking at total.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overloads Function Equals(ByVal other As KeyNoteTotal(Of A, B, C)) As Boolean Implements IEquatable(Of KeyNoteTotal(Of A, B, C)).Equals
        ' Shortcut for null
        If other Is Nothing Then
            Return False
        End If

        With other
            ' Nulls in the same slot are a match, so missing keys on both sides still allow
            ' equality.
            If Me._key Is Nothing Then
                If Not .key Is Nothing Then
                    Return False
                End If
            ElseIf .key Is Nothing Then
                Return False
            ElseIf If(Me._key Is Nothing OrElse .key Is Nothing, False, Not Me._key.Equals(.key)) Then
                Return False
            End If

            ' Only evaluated when the keys matched.
            If Me._note Is Nothing Then
                If Not .note Is Nothing Then
                    Return False
                End If
            ElseIf .note Is Nothing Then
                Return False
            ElseIf If(Me._note Is Nothing OrElse .note Is Nothing, False, Not Me._note.Equals(.note)) Then
                Return False
            End If

            ' Only evaluated when key and note both matched.
            If Me._total Is Nothing Then
                If Not .total Is Nothing Then
                    Return False
                End If
            ElseIf .total Is Nothing Then
                Return False
            ElseIf If(Me._total Is Nothing OrElse .total Is Nothing, False, Not Me._total.Equals(.total)) Then
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Non-matching types, including other type arguments, come through TryCast as Nothing and
    ''' compare False.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function Equals(ByVal other As Object) As Boolean
        Return Me.Equals(TryCast(other, KeyNoteTotal(Of A, B, C)))
    End Function

    ''' <summary>
    ''' Folds key, note and total into one hash, in field order, with 0 for a null. This agrees with
    ''' Equals because it uses the same fields.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function GetHashCode() As Integer
        Dim hashCode As Integer = 376844099
        hashCode = hashCode * -1521134295 + If(Me._key IsNot Nothing, Me._key.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._note IsNot Nothing, Me._note.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._total IsNot Nothing, Me._total.GetHashCode(), 0)
        Return hashCode
    End Function

    ''' <summary>
    ''' For example, ("k", "n", 7) gives "{ key = k, note = n, total = 7 }".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function ToString() As String
        Dim sb As New System.Text.StringBuilder()
        sb.Append("{ ")
        sb.AppendFormat("{0} = {1}, ", "key", _key)
        sb.AppendFormat("{0} = {1}, ", "note", _note)
        sb.AppendFormat("{0} = {1} ", "total", _total)
        sb.Append("}")
        Return sb.ToString()
    End Function

End Class

''' <summary>
''' used to store ports and their descriptions.
''' </summary>
<System.Diagnostics.DebuggerDisplay("port={port}, packetcount={packetcount}, notes={notes}")> _
Friend NotInheritable Class PortPacketNotes(Of A, B, C)
    Implements IEquatable(Of PortPacketNotes(Of A, B, C))

    ''' <summary>
    ''' Port component, compared first.
    ''' </summary>
    Private ReadOnly _port As A
    Public ReadOnly Property port As A
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _port
        End Get
    End Property

    ''' <summary>
    ''' Packet count component, compared second.
    ''' </summary>
    Private ReadOnly _packetcount As B
    Public ReadOnly Property packetcount As B
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _packetcount
        End Get
    End Property

    ''' <summary>
    ''' Notes component, compared last.
    ''' </summary>
    Private ReadOnly _notes As C
    Public ReadOnly Property notes As C
        <System.Diagnostics.DebuggerNonUserCode()> Get
            Return _notes
        End Get
    End Property

    ' This class has three generic type parameters A, B and C 
    ' Constructor initializes field values and the type parameters
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New(ByVal port As A, ByVal packetcount As B, ByVal notes As C)
        ' Stores the constructor arguments in declaration order.
        Me._port = port
        Me._packetcount = packetcount
        Me._notes = notes
    End Sub

    ''' <summary>
    ''' Returns False for Nothing or any object that is not a PortPacketNotes with the same type
    ''' arguments.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function Equals(ByVal other As Object) As Boolean
        Return Me.Equals(TryCast(other, PortPacketNotes(Of A, B, C)))
    End Function

    ''' <summary>
    ''' Field-by-field equality: port, then packet count, then notes, returning at the first
    ''' difference. Example: (53, 10, "dns") against (53, 10, "dns") returns True. Against (53, 11,
    ''' "dns") it fails at the count block.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overloads Function Equals(ByVal other As PortPacketNotes(Of A, B, C)) As Boolean Implements IEquatable(Of PortPacketNotes(Of A, B, C)).Equals
        ' Shortcut for null
        If other Is Nothing Then
            Return False
        End If

        With other
            ' Both ports null is a match; a null on one side only is not. An Integer port can
            ' never be Nothing, so it always reaches Equals.
            If Me._port Is Nothing Then
                If Not .port Is Nothing Then
                    Return False
                End If
            ElseIf .port Is Nothing Then
                Return False
            ElseIf If(Me._port Is Nothing OrElse .port Is Nothing, False, Not Me._port.Equals(.port)) Then
                Return False
            End If

            ' Checked only when the ports matched.
            If Me._packetcount Is Nothing Then
                If Not .packetcount Is Nothing Then
                    Return False
                End If
            ElseIf .packetcount Is Nothing Then
                Return False
            ElseIf If(Me._packetcount Is Nothing OrElse .packetcount Is Nothing, False, Not Me._packetcount.Equals(.packetcount)) Then
                Return False
            End If

            ' Checked only when port and packet count matched.
            If Me._notes Is Nothing Then
                If Not .notes Is Nothing Then
                    Return False
                End If
            ElseIf .notes Is Nothing Then
                Return False
            ElseIf If(Me._notes Is Nothing OrElse .notes Is Nothing, False, Not Me._notes.Equals(.notes)) Then
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Hashes port, packet count and notes in that order, with 0 for a null field, so any two equal
    ''' instances produce the same value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function GetHashCode() As Integer
        Dim hashCode As Integer = -534225840
        hashCode = hashCode * -1521134295 + If(Me._port IsNot Nothing, Me._port.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._packetcount IsNot Nothing, Me._packetcount.GetHashCode(), 0)
        hashCode = hashCode * -1521134295 + If(Me._notes IsNot Nothing, Me._notes.GetHashCode(), 0)
        Return hashCode
    End Function

    ''' <summary>
    ''' For example, (53, 10, "dns") gives "{ port = 53, packetcount = 10, notes = dns }". Null
    ''' notes appear as "notes = ".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Overrides Function ToString() As String
        Dim sb As New System.Text.StringBuilder()
        sb.Append("{ ")
        sb.AppendFormat("{0} = {1}, ", "port", _port)
        sb.AppendFormat("{0} = {1}, ", "packetcount", _packetcount)
        sb.AppendFormat("{0} = {1} ", "notes", _notes)
        sb.Append("}")
        Return sb.ToString()
    End Function
End Class
