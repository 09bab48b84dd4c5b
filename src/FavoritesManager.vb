Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports TELTANORSystem.TELTANORNetBase


''' <summary>
''' BinaryFormatter writes the whole instance, including the enabled flag and the favorites list.
''' _settingsChanged is NonSerialized, so it reads back as False after a load.
''' </summary>
<Serializable()>
Public Class FavoritesManager


    ''' <summary>
    ''' Every read through this shared formatter resolves types only through FavoritesBinder.
    ''' </summary>
    Private Shared ReadOnly BFormatter As BinaryFormatter = New BinaryFormatter() With {.Binder = New FavoritesBinder()}
    ''' <summary>
    ''' These are only starting values. Serialize and Deserialize rebuild the folder and SavePath on
    ''' each call, so they follow the current user data path.
    ''' </summary>
    Private Shared SerializationFolder As String = $"{TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser}\Data\"
    Private Shared SaveName As String = "FavoritesManager"
    Private Shared SavePath As String = $"{SerializationFolder}{SaveName}.rve"


    ''' <summary>
    ''' These caches are shared by all instances. They are filled from the main form the first time
    ''' they are needed, and this class never refreshes them.
    ''' </summary>
    Private Shared TheTree As TreeView = Nothing
    Private Shared AllLinkNodes() As LinkNode = Nothing

    Public Sub New()

    End Sub


    ''' <summary>
    ''' Setting this marks SettingsChanged even when the value does not change.
    ''' </summary>
    Public Property FavoritesEnabled() As Boolean
        Get
            Return Me._favoritesEnabled
        End Get
        Set(ByVal value As Boolean)
            Me._favoritesEnabled = value
            SettingsChanged = True
        End Set
    End Property
    Private _favoritesEnabled As Boolean

    ''' <summary>
    ''' The setter does not mark SettingsChanged. Every loop here casts the items to TreeNode or
    ''' LinkNode, so any other item type makes those loops throw.
    ''' </summary>
    Public Property FavoriteNodes() As ArrayList
        Get
            Return Me._favoriteNodes
        End Get
        Set(ByVal value As ArrayList)
            Me._favoriteNodes = value
        End Set
    End Property
    Private _favoriteNodes As New ArrayList

    <NonSerialized> Private _settingsChanged As Boolean
    Public Property SettingsChanged() As Boolean
        Get
            Return Me._settingsChanged
        End Get
        Set(ByVal value As Boolean)
            Me._settingsChanged = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False if the file cannot be created or if writing throws. Otherwise it returns True.
    ''' </summary>
    Public Shared Function Serialize(ByVal item As FavoritesManager) As Boolean
        Dim FS As FileStream = Nothing

        Try
            SerializationFolder = $"{TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser}\Data\"
            SavePath = $"{SerializationFolder}{SaveName}.rve"
            ' File.Create overwrites an existing file. If the Data folder is missing it throws,
            ' and the method returns False.
            FS = File.Create(SavePath)
        Catch ex As Exception
            Return False
        End Try
        Try


            BFormatter.Serialize(FS, item)

        Catch ex As Exception
            Return False
        Finally
            ' Finally also runs after the Return False in the Catch, so the stream is closed on
            ' every path once it has been created.
            FS.Close()
            Try
                ' File.Encrypt applies file-system encryption for the current Windows account. Any
                ' failure is ignored and does not affect the result.
                File.Encrypt(SavePath)
            Catch ex As Exception
                'just do it, not worried if it fails
            End Try
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing when the file is missing or its content cannot be read. Returns an empty new
    ''' manager when the file exists but cannot be opened. Otherwise returns the loaded instance, so
    ''' callers must handle Nothing.
    ''' </summary>
    Public Shared Function Deserialize() As FavoritesManager
        Dim FS As FileStream = Nothing
        Dim FM As FavoritesManager = Nothing

        Try
            SerializationFolder = $"{TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser}\Data\"
            SavePath = $"{SerializationFolder}{SaveName}.rve"

        Catch ex As Exception
            Return Nothing
        End Try

        If File.Exists(SavePath) Then
            Try
                FS = New FileStream(SavePath, FileMode.Open)

            Catch ex As Exception
                Return New FavoritesManager
            End Try


            Try
                ' A SerializationException from the binder for a type outside its list is caught
                ' here, just like corrupt data, and gives Nothing.
                FM = CType(BFormatter.Deserialize(FS), FavoritesManager)

            Catch ex As Exception
                FM = Nothing
            Finally
                FS.Close()
            End Try
        Else

            FM = Nothing
        End If

        Return FM
    End Function

    ''' <summary>
    ''' Lets the favorites file name only the types the favorites are saved with; any other type in it
    ''' fails the read, as a damaged file does.
    ''' </summary>
    Private Class FavoritesBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Only these five types load. Any new type stored inside favorites must be added here, or
        ''' saved files holding it will fail to read.
        ''' </summary>
        Private Shared ReadOnly SavedTypes() As Type = {GetType(FavoritesManager), GetType(ArrayList), GetType(LinkNode), GetType(MacroNode), GetType(TreeNode)}

        ''' <summary>
        ''' Only the simple assembly name is compared. An assembly name that carries a version and
        ''' culture still matches any version, as long as the full type name is equal.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            For Each t As Type In SavedTypes
                If t.FullName = typeName AndAlso t.Assembly.GetName().Name = New Reflection.AssemblyName(assemblyName).Name Then Return t
            Next
            Throw New System.Runtime.Serialization.SerializationException($"The favorites file holds the type {typeName}, which favorites are never saved with.")
        End Function
    End Class

    ''' <summary>
    ''' True only for the exact MacroNode type; subclasses give False. Nothing also gives False.
    ''' </summary>
    Public Shared Function IsLinkNodeAMacroNode(ByVal ln As LinkNode) As Boolean
        Dim Result As Boolean = False

        If ln Is Nothing Then
            Return Result
        Else
            Return (ln.GetType Is GetType(MacroNode))
        End If

    End Function

    ''' <summary>
    ''' Duplicates are detected by Name, not by reference. The tree is rebuilt only while favorites
    ''' are shown. A duplicate shows a warning box (48 is the exclamation icon) whose text depends
    ''' on whether the node is a MacroNode.
    ''' </summary>
    Public Sub AddToFavorites(ByVal ln As LinkNode)
        If ln Is Nothing Then Exit Sub
        With FavoriteNodes

            'make sure not already added
            If Not IsAlreadyInFavorites(ln) Then
                .Add(ln)
                If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
                SettingsChanged = True
            Else
                If Not ln.GetType Is GetType(MacroNode) Then
                    MsgBox("This link is already included under Favorites.", 48 + 0, "Duplicate Link")
                Else
                    MsgBox("A SpeedLink with the same name already exists. Please choose a different name", 48 + 0, "Duplicate SpeedLink name")
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Removes the first favorite with a matching Name. With no match, nothing changes and
    ''' SettingsChanged stays as it was.
    ''' </summary>
    Public Sub RemoveFromFavorites(ByVal ln As LinkNode)
        If ln Is Nothing Then Exit Sub
        With FavoriteNodes

            Dim index As Integer = GetPositionIndexOfFavoriteNode(ln)
            If index >= 0 Then
                .RemoveAt(index)
                If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
                SettingsChanged = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' When show is True, an absent root is inserted at the top under key "FAVORITES" with text
    ''' "Favorites". An existing root has its children cleared and refilled. Both branches handle
    ''' each favorite the same way. When show is False, the root is removed. Any exception is shown
    ''' in a message box.
    ''' </summary>
    Public Sub ShowHideFavorites(ByVal show As Boolean)
        ' If the main form has no tree yet, the method exits silently and shows nothing.
        If TheTree Is Nothing Then TheTree = EntryPoint._mainForm.treeMain
        If TheTree Is Nothing Then Exit Sub

        If AllLinkNodes Is Nothing Then AllLinkNodes = EntryPoint._mainForm.LinkNodes
        If AllLinkNodes Is Nothing Then Exit Sub

        Try
            With TheTree
                If show Then
                    If .Nodes.Item("FAVORITES") Is Nothing Then

                        Dim fn As TreeNode = .Nodes.Insert(0, "FAVORITES", "Favorites")
                        fn.Tag = "0T"

                        For Each trn As TreeNode In FavoriteNodes

                            If Not trn Is Nothing Then
                                Dim node As LinkNode = trn
                                Dim nd As LinkNode = node
                                Dim mf As String

                                ' Resolves the stored favorite against the current master list,
                                ' first by MasterFileID. If that lookup fails, it falls back to
                                ' trimmed Text. A favorite found by neither is skipped.
                                nd = GetLinkNodeFromMasterFileID(nd.MasterFileID)

                                If nd Is Nothing Then
                                    nd = node
                                    nd = GetLinkNodeFromMasterFileFromText(nd.Text)
                                End If


                                If nd IsNot Nothing Then

                                    ' Copies the current description onto the stored favorite, so
                                    ' the next Serialize saves it.
                                    node.Description = nd.Description


                                    Dim newLinknode As TreeNode


                                    mf = nd.MasterFileID


                                    ' A node whose Tag contains "M" is added as the same instance
                                    ' and later gets ShowLinks. Any other node is added as a
                                    ' clone, but only if its own ID resolves and
                                    ' ShouldLinkNodeBeDisplayed allows it.
                                    If nd.Tag IsNot Nothing AndAlso CStr(nd.Tag).Contains("M") Then
                                        newLinknode = nd
                                    Else

                                        ' A node found only by text, whose own MasterFileID is
                                        ' Nothing or unknown, is dropped here.
                                        If GetLinkNodeFromMasterFileID(mf) Is Nothing Then
                                            Continue For
                                        Else
                                            If LinkNode.ShouldLinkNodeBeDisplayed(nd) Then

                                                newLinknode = CType(nd.Clone, TreeNode)
                                            Else
                                                Continue For
                                            End If

                                        End If

                                    End If



                                    fn.Nodes.Add(newLinknode)

                                    If newLinknode.Tag IsNot Nothing AndAlso CStr(newLinknode.Tag).Contains("M") Then
                                        CType(newLinknode, MacroNode).ShowLinks()
                                    End If

                                End If
                            End If

                        Next trn

                        ' ExpandAll makes every favorite, and the links under macro nodes, visible
                        ' at once.
                        fn.ExpandAll()
                    Else
                        ' The existing root is reused, so it stays at its current position in the
                        ' tree.
                        Dim fn As TreeNode = .Nodes.Item("FAVORITES")
                        fn.Nodes.Clear()
                        For Each trn As TreeNode In FavoriteNodes

                            If trn IsNot Nothing Then

                                Dim node As LinkNode = trn
                                Dim nd As LinkNode = node
                                Dim mf As String

                                nd = GetLinkNodeFromMasterFileID(nd.MasterFileID)

                                If nd Is Nothing Then
                                    nd = node
                                    nd = GetLinkNodeFromMasterFileFromText(nd.Text)
                                End If


                                If nd IsNot Nothing Then
                                    node.Description = nd.Description


                                    Dim newLinknode As TreeNode

                                    ' nd is already known to be non-Nothing here, so this gives
                                    ' nd.MasterFileID, the same as in the first branch.
                                    mf = If(nd IsNot Nothing, nd.MasterFileID, Nothing)

                                    If nd.Tag IsNot Nothing AndAlso CStr(nd.Tag).Contains("M") Then
                                        newLinknode = nd
                                    Else

                                        If GetLinkNodeFromMasterFileID(mf) Is Nothing Then
                                            Continue For
                                        Else
                                            If LinkNode.ShouldLinkNodeBeDisplayed(nd) Then

                                                newLinknode = CType(nd.Clone, TreeNode)
                                            Else
                                                Continue For
                                            End If

                                        End If

                                    End If

                                    fn.Nodes.Add(newLinknode)

                                    If newLinknode.Tag IsNot Nothing AndAlso CStr(newLinknode.Tag).Contains("M") Then
                                        CType(newLinknode, MacroNode).ShowLinks()
                                    End If

                                End If

                            End If

                        Next trn
                        fn.ExpandAll()
                    End If
                Else

                    ' The root is found by its key "FAVORITES", not by its text.
                    If Not .Nodes.Item("FAVORITES") Is Nothing Then
                        .Nodes.Item("FAVORITES").Remove()
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, 48 + 0, "Favorites")
        End Try
    End Sub

    ''' <summary>
    ''' A linear scan of AllLinkNodes comparing trimmed Text, where the first match wins. For
    ''' example, " Orders " matches a node whose text is "Orders".
    ''' </summary>
    Public Function GetLinkNodeFromMasterFileFromText(ByVal mfText As String) As LinkNode
        If mfText Is Nothing Then Return Nothing

        If AllLinkNodes Is Nothing Then AllLinkNodes = EntryPoint._mainForm.LinkNodes
        If AllLinkNodes Is Nothing Then Return Nothing

        Dim foundLn As LinkNode = Nothing

        For Each tln As LinkNode In AllLinkNodes
            If Trim(tln.Text) = Trim(mfText) Then
                foundLn = tln
                Exit For
            End If
        Next tln

        Return foundLn
    End Function

    ''' <summary>
    ''' A linear scan comparing trimmed IDs. Trim returns "" for Nothing, so an mfID of "  " matches
    ''' the first node whose ID is Nothing or blank.
    ''' </summary>
    Public Function GetLinkNodeFromMasterFileID(ByVal mfID As String) As LinkNode
        If mfID Is Nothing Then Return Nothing    'Macronodes have no MasterFileId

        If AllLinkNodes Is Nothing Then AllLinkNodes = EntryPoint._mainForm.LinkNodes
        If AllLinkNodes Is Nothing Then Return Nothing

        Dim foundLn As LinkNode = Nothing

        For Each tln As LinkNode In AllLinkNodes
            If Trim(tln.MasterFileID) = Trim(mfID) Then
                foundLn = tln
                Exit For
            End If
        Next tln

        Return foundLn
    End Function

    ''' <summary>
    ''' Searches the children currently displayed under the Favorites root, not FavoriteNodes. It
    ''' therefore returns the displayed clone, and it finds nothing while favorites are hidden.
    ''' MacroNodes are skipped.
    ''' </summary>
    Public Function GetFavoriteNodeFromMasterfileID(ByVal id As String) As LinkNode
        If TheTree Is Nothing Then TheTree = EntryPoint._mainForm.treeMain
        If TheTree Is Nothing Then Return Nothing

        Dim foundLn As LinkNode = Nothing
        If String.IsNullOrEmpty(id) Then Return foundLn

        If FavoriteNodes Is Nothing Then Return foundLn
        Dim FavNode As TreeNode = GetFavoriteRootNode(TheTree)

        If FavNode Is Nothing Then
            Return Nothing
        Else

            If FavNode.Nodes Is Nothing Then
                Return Nothing
            Else

                If FavNode.Nodes.Count = 0 Then
                    Return Nothing
                Else

                    For Each tln As LinkNode In FavNode.Nodes

                        If tln.GetType IsNot GetType(SolteZa.MacroNode) Then
                            If Not Trim(tln.MasterFileID) = Trim(id) Then Continue For
                            foundLn = tln
                            Exit For
                        End If
                    Next tln
                End If
            End If
        End If

        Return foundLn
    End Function

    ''' <summary>
    ''' Searches the stored FavoriteNodes list, not the tree, for a MacroNode whose Text equals
    ''' mnText exactly, without trimming.
    ''' </summary>
    Public Function GetFavoriteMacroNodeFromText(ByVal mnText As String) As LinkNode
        Dim foundLn As LinkNode = Nothing
        If FavoriteNodes Is Nothing Then Return foundLn

        For Each fln As LinkNode In FavoriteNodes

            If fln.GetType Is GetType(SolteZa.MacroNode) Then
                If Not fln.Text = mnText Then Continue For
                foundLn = fln
                Exit For
            End If
        Next fln
        Return foundLn
    End Function

    ''' <summary>
    ''' Flattens the whole tree and returns the first node, in pre-order, whose Text is "Favorites",
    ''' at any depth.
    ''' </summary>
    Public Function GetFavoriteRootNode(ByVal theTreeView As TreeView) As TreeNode
        Dim nodes As ArrayList = GetAllNodes(theTreeView)
        If nodes Is Nothing Then Return Nothing
        For Each tn As TreeNode In nodes
            If tn.Text = "Favorites" Then Return tn
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a pre-order list: each top-level node, then all of its descendants.
    ''' </summary>
    Public Function GetAllNodes(ByVal TV As TreeView) As ArrayList
        Dim nodes = New ArrayList()
        For Each n As TreeNode In TV.Nodes
            nodes.Add(n)
            nodes.AddRange(getAllSubNodes(n, True))
        Next
        Return nodes
    End Function

    ''' <summary>
    ''' Accumulator shared by the recursive calls of getAllSubNodes. Each call returns this same
    ''' collection, and AddRange copies its current contents.
    ''' </summary>
    Dim subNodes As Microsoft.VisualBasic.Collection
    Private Function getAllSubNodes(ByVal n As TreeNode, ByVal Optional reset As Boolean = False) As ICollection
        ' Only the top call resets the collection. Nested calls use the default False, so they all
        ' append to it. For example, root A with child B, whose child is C, yields A, B, C.
        If reset Then subNodes = New Collection()
        For Each childNode As TreeNode In n.Nodes
            subNodes.Add(childNode)
            getAllSubNodes(childNode)
        Next childNode
        Return subNodes
    End Function

    ''' <summary>
    ''' Replaces the list with a new empty one and marks the settings changed, even if the list was
    ''' already empty.
    ''' </summary>
    Public Sub ClearFavorites()
        FavoriteNodes = New ArrayList
        If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
        SettingsChanged = True
    End Sub

    ''' <summary>
    ''' For example, with [A, B, C], MoveUp(C) removes index 2 and inserts at index 1, giving [A, C,
    ''' B]. The inserted object is ln itself, not the stored instance. An index of 0 or -1 does
    ''' nothing.
    ''' </summary>
    Public Sub MoveUp(ByVal ln As LinkNode)
        If ln Is Nothing Then Exit Sub
        With FavoriteNodes
            Dim currentIndexOfNode As Integer = GetPositionIndexOfFavoriteNode(ln)
            If currentIndexOfNode > 0 Then
                .RemoveAt(currentIndexOfNode)
                currentIndexOfNode -= 1
                .Insert(currentIndexOfNode, ln)
                If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
                SettingsChanged = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' For example, with [A, B, C], MoveDown(A) removes index 0 and inserts at index 1, giving [B,
    ''' A, C]. The last item, or a node that is not found, leaves the list unchanged.
    ''' </summary>
    Public Sub MoveDown(ByVal ln As LinkNode)
        If ln Is Nothing Then Exit Sub
        With FavoriteNodes
            Dim currentIndexOfNode As Integer = GetPositionIndexOfFavoriteNode(ln)
            If currentIndexOfNode >= 0 Then
                If currentIndexOfNode < .Count - 1 Then
                    .RemoveAt(currentIndexOfNode)
                    currentIndexOfNode += 1
                    .Insert(currentIndexOfNode, ln)
                    If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
                    SettingsChanged = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Requires an index above 0, so an item already at the top, or one not found, is left alone.
    ''' </summary>
    Public Sub MoveToTop(ByVal ln As LinkNode)
        If ln Is Nothing Then Exit Sub
        With FavoriteNodes
            Dim currentIndexOfNode As Integer = GetPositionIndexOfFavoriteNode(ln)
            If currentIndexOfNode > 0 Then
                .RemoveAt(currentIndexOfNode)
                .Insert(0, ln)
                If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
                SettingsChanged = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' The item is removed and then appended. An item already last, or one not found, is left
    ''' alone.
    ''' </summary>
    Public Sub MoveToBottom(ByVal ln As LinkNode)
        If ln Is Nothing Then Exit Sub
        With FavoriteNodes
            Dim currentIndexOfNode As Integer = GetPositionIndexOfFavoriteNode(ln)
            If currentIndexOfNode >= 0 Then
                If currentIndexOfNode < .Count - 1 Then
                    .RemoveAt(currentIndexOfNode)
                    .Add(ln)
                    If FavoritesEnabled Then ShowHideFavorites(FavoritesEnabled)
                    SettingsChanged = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Compares Name only. AddToFavorites passes a LinkNode, so the LinkNode overload below is the
    ''' one it uses.
    ''' </summary>
    Private Function IsAlreadyInFavorites(ByVal node As TreeNode) As Boolean
        If node Is Nothing Then Return False
        If FavoriteNodes Is Nothing Then Return False
        For Each tn As TreeNode In FavoriteNodes
            If tn.Name = node.Name Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Two different nodes that share a Name count as duplicates.
    ''' </summary>
    Private Function IsAlreadyInFavorites(ByVal Lnode As LinkNode) As Boolean
        If Lnode Is Nothing Then Return False
        If FavoriteNodes Is Nothing Then Return False
        For Each tln As TreeNode In FavoriteNodes
            If tln.Name = Lnode.Name Then
                Return True
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Returns the zero-based index of the first favorite with a matching Name, or -1 if there is
    ''' none. The counter grows only on mismatches, and the loop ends at the first match.
    ''' </summary>
    Private Function GetPositionIndexOfFavoriteNode(ByVal ln As LinkNode) As Integer
        Dim foundIndex As Integer = -1
        If ln Is Nothing Then Return foundIndex
        If Not FavoriteNodes Is Nothing Then

            Dim currentIndexOfNode As Integer = 0
            For Each tn As TreeNode In FavoriteNodes
                If Not tn.Name = ln.Name Then
                    currentIndexOfNode += 1
                    Continue For
                Else
                    foundIndex = currentIndexOfNode
                End If
                Exit For
            Next tn
        End If
        Return foundIndex
    End Function

End Class
