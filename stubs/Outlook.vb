' Stand-in for Outlook's object model (Microsoft.Office.Interop.Outlook). A mailbox folder takes the
' place of the mail store: each *.eml file in it is one mail item, and its contacts.txt, one
' "Name <address>" a line, is the address book. Where Outlook would open a window, a line on
' standard output says what is shown.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
        olPostItem = 6
    End Enum

    Public Class Application
        Private ReadOnly contacts As New List(Of ContactItem)
        Private ReadOnly explorer As Explorer

        Public Sub New(ByVal mailboxFolder As String)
            Dim book As String = Path.Combine(mailboxFolder, "contacts.txt")
            If File.Exists(book) Then
                For Each line As String In File.ReadAllLines(book)
                    If line.Trim() <> "" Then contacts.Add(New ContactItem(line))
                Next
            End If
            Dim items As New List(Of MailItem)
            For Each file As String In Directory.GetFiles(mailboxFolder, "*.eml").OrderBy(Function(f) f)
                items.Add(New MailItem(contacts, file))
            Next
            explorer = New Explorer(items)
        End Sub

        Public Function ActiveExplorer() As Explorer
            Return explorer
        End Function

        ''' <summary>
        ''' This is always the explorer, where Outlook gives whichever window is active, an
        ''' inspector included, or Nothing when no window is open.
        ''' </summary>
        Public Function ActiveWindow() As Object
            Return explorer
        End Function

        Public Function CreateItem(ByVal ItemType As OlItemType) As Object
            If ItemType = OlItemType.olPostItem Then Return New PostItem()
            Return New MailItem(contacts)
        End Function
    End Class

    ''' <summary>The folder's window: the command bars above, the items below, unread ones marked.</summary>
    Public Class Explorer
        Inherits Form

        Private ReadOnly list As New ListBox With {.Dock = DockStyle.Fill, .SelectionMode = SelectionMode.MultiExtended, .IntegralHeight = False}

        Public Event SelectionChange()

        Friend Sub New(ByVal items As IEnumerable(Of MailItem))
            Text = "Inbox"
            Size = New Size(800, 500)
            CommandBars = New Microsoft.Office.Core.CommandBars(Me)
            For Each item As MailItem In items
                item.List = list
                list.Items.Add(item)
            Next
            Controls.Add(list)
            AddHandler list.SelectedIndexChanged, Sub() RaiseEvent SelectionChange()
        End Sub

        Public ReadOnly Property CommandBars() As Microsoft.Office.Core.CommandBars

        Public ReadOnly Property Selection() As Selection
            Get
                Return New Selection(list.SelectedItems.Cast(Of Object)())
            End Get
        End Property
    End Class

    ''' <summary>A list that Outlook counts from 1.</summary>
    Public MustInherit Class OneBasedList(Of T)
        Protected ReadOnly List As New List(Of T)

        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function Item(ByVal Index As Integer) As T
            Return List(Index - 1)
        End Function
    End Class

    Public Class Selection
        Inherits OneBasedList(Of Object)

        Friend Sub New(ByVal items As IEnumerable(Of Object))
            List.AddRange(items)
        End Sub
    End Class

    Public Class MailItem
        Private ReadOnly contacts As List(Of ContactItem)
        Private isUnRead As Boolean
        Friend List As ListBox

        ''' <summary>A new, empty message.</summary>
        Friend Sub New(ByVal contacts As List(Of ContactItem))
            Me.contacts = contacts
            Recipients = New Recipients(contacts)
            ReplyRecipients = New Recipients(contacts)
        End Sub

        ''' <summary>A message read from an .eml file: header lines, a blank line, the body.</summary>
        Friend Sub New(ByVal contacts As List(Of ContactItem), ByVal file As String)
            Me.New(contacts)
            Dim text As String = IO.File.ReadAllText(file).Replace(vbCrLf, vbLf)
            Dim split As Integer = text.IndexOf(vbLf & vbLf)
            If split < 0 Then split = text.Length
            Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each line As String In text.Substring(0, split).Split(CChar(vbLf))
                Dim colon As Integer = line.IndexOf(":"c)
                If colon > 0 Then headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
            Next
            Body = text.Substring(Math.Min(split + 2, text.Length))
            Subject = Header(headers, "Subject")
            Dim from As String() = AddressEntry.Split(Header(headers, "From"))
            SenderName = If(from(0) <> "", from(0), from(1))
            ' CreationTime comes from the Date header and keeps its default when there is none,
            ' where Outlook sets it to the moment the item was created in the store.
            If headers.ContainsKey("Date") Then CreationTime = DateTimeOffset.Parse(headers("Date")).LocalDateTime
            If headers.ContainsKey("Reply-To") Then ReplyRecipients.Add(headers("Reply-To")).Resolve()
            Size = CInt(New FileInfo(file).Length)
            EntryID = Path.GetFileName(file)
            UnRead = True
        End Sub

        Private Shared Function Header(ByVal headers As Dictionary(Of String, String), ByVal name As String) As String
            Dim value As String = ""
            headers.TryGetValue(name, value)
            Return value
        End Function

        Public Property Subject() As String
        Public Property Body() As String
        Public Property SenderName() As String
        Public Property Size() As Integer
        Public Property CreationTime() As Date
        Public Property EntryID() As String
        Public ReadOnly Property Recipients() As Recipients
        Public ReadOnly Property ReplyRecipients() As Recipients

        Public Property UnRead() As Boolean
            Get
                Return isUnRead
            End Get
            Set(ByVal value As Boolean)
                isUnRead = value
                If List IsNot Nothing Then List.Invalidate()
            End Set
        End Property

        ''' <summary>The item's line in the explorer: unread ones marked with a dot.</summary>
        Public Overrides Function ToString() As String
            Return If(UnRead, "● ", "   ") & SenderName & ": " & Subject
        End Function

        Public ReadOnly Property GetInspector() As Inspector
            Get
                Return New Inspector(Me)
            End Get
        End Property

        ''' <summary>
        ''' Body is Nothing on a new item from CreateItem until it is set, so Display then throws
        ''' NullReferenceException, where Outlook opens an empty message window.
        ''' </summary>
        Public Sub Display()
            Console.WriteLine("Message window: " & Body.Replace(vbLf, " "))
        End Sub

        ''' <summary>Nothing is stored, so there is nothing to delete.</summary>
        Public Sub Delete()
        End Sub
    End Class

    Public Class PostItem
        Public Property Body() As String

        ''' <summary>
        ''' Body is Nothing on a new post until it is set, so Display then throws
        ''' NullReferenceException, where Outlook opens an empty post window.
        ''' </summary>
        Public Sub Display()
            Console.WriteLine("Post window: " & Body.Replace(vbLf, " "))
        End Sub
    End Class

    Public Class Inspector
        Private ReadOnly item As MailItem

        Friend Sub New(ByVal item As MailItem)
            Me.item = item
        End Sub

        Public Sub Display()
            Console.WriteLine("Item window: " & item.Subject & ": " & item.Body.Replace(vbLf, " "))
        End Sub
    End Class

    Public Class Recipients
        Inherits OneBasedList(Of Recipient)

        Private ReadOnly contacts As List(Of ContactItem)

        Friend Sub New(ByVal contacts As List(Of ContactItem))
            Me.contacts = contacts
        End Sub

        Public Function Add(ByVal Name As String) As Recipient
            Dim recipient As New Recipient(Name, contacts)
            List.Add(recipient)
            Return recipient
        End Function
    End Class

    Public Class Recipient
        Private ReadOnly name As String
        Private ReadOnly contacts As List(Of ContactItem)

        Friend Sub New(ByVal name As String, ByVal contacts As List(Of ContactItem))
            Me.name = name
            Me.contacts = contacts
        End Sub

        Public ReadOnly Property Resolved() As Boolean
        Public ReadOnly Property AddressEntry() As AddressEntry

        ''' <summary>Resolved when a contact has this name or address, or the name is an e-mail address.</summary>
        Public Sub Resolve()
            Dim address As String = AddressEntry.Split(name)(1)
            Dim contact As ContactItem = contacts.FirstOrDefault(Function(c) c.Matches(name) OrElse c.Matches(address))
            If contact IsNot Nothing Then
                _AddressEntry = New AddressEntry(contact.FullName, contact.Address, contact)
            ElseIf Regex.IsMatch(address, "^[^@\s]+@[^@\s]+$") Then
                _AddressEntry = New AddressEntry(name, address, Nothing)
            End If
            _Resolved = _AddressEntry IsNot Nothing
        End Sub
    End Class

    Public Class AddressEntry
        Private ReadOnly name As String
        Private ReadOnly address As String
        Private ReadOnly contact As ContactItem

        Friend Sub New(ByVal name As String, ByVal address As String, ByVal contact As ContactItem)
            Me.name = name
            Me.address = address
            Me.contact = contact
        End Sub

        ''' <summary>"Name &lt;address&gt;" or a bare address, as display name and address.</summary>
        Friend Shared Function Split(ByVal text As String) As String()
            Dim m As Match = Regex.Match(text, "^\s*""?(.*?)""?\s*<([^>]*)>\s*$")
            If m.Success Then Return {m.Groups(1).Value, m.Groups(2).Value}
            Return {"", text.Trim()}
        End Function

        Public Function GetContact() As ContactItem
            Return contact
        End Function

        Public Sub Details()
            Console.WriteLine("Address details: " & name & " <" & address & ">")
        End Sub
    End Class

    Public Class ContactItem
        Friend ReadOnly FullName As String
        Friend ReadOnly Address As String

        Friend Sub New(ByVal line As String)
            Dim parts As String() = AddressEntry.Split(line)
            FullName = parts(0)
            Address = parts(1)
        End Sub

        Friend Function Matches(ByVal text As String) As Boolean
            Return String.Equals(text, FullName, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(text, Address, StringComparison.OrdinalIgnoreCase)
        End Function

        Public Sub Display()
            Console.WriteLine("Contact: " & FullName & " <" & Address & ">")
        End Sub
    End Class
End Namespace
