Imports System
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class LayoutSerializer
    <Serializable()> _
    Public Class ControlInfo
        ' A class to store information about a single Control

        Public ControlType As Type
        Public Properties As New Dictionary(Of String, Object)
        Public Sub New(ByVal ctrl As Control)
            ' Store the Type of this control
            Me.ControlType = ctrl.GetType

            ' We want to serialize any simple type properties
            ' Simple type properties are ones that we can write to and that are Serializable
            Dim value As Object

            For Each pInfo As PropertyInfo In ControlType.GetProperties
                If pInfo.CanWrite Then
                    value = pInfo.GetValue(ctrl, Nothing)
                    ' Check if the value is nothing or of a serializable type (Mono's standard
                    ' cursors are marked serializable but hold no data and throw when written)
                    If value Is Nothing OrElse (value.GetType.IsSerializable AndAlso Not TypeOf value Is Cursor) Then
                        Me.Properties.Add(pInfo.Name, value)
                    End If
                End If
            Next
        End Sub
    End Class


    Public Shared Function SaveLayout(ByVal instance As Control) As String
        ' First, collect all information
        Dim Controls As New List(Of ControlInfo)
        Dim formatter As IFormatter = New BinaryFormatter
        Dim cCurrent As Control = instance.GetNextControl(instance, True)

        Controls.Add(New ControlInfo(instance))
        While Not cCurrent Is Nothing
            Controls.Add(New ControlInfo(cCurrent))
            cCurrent = instance.GetNextControl(cCurrent, True)
        End While

        ' Secondly, save all information
        Dim stream As New MemoryStream
        formatter.Serialize(stream, Controls)

        ' third, convert all information to string
        Dim output As String = Convert.ToBase64String(stream.ToArray, Base64FormattingOptions.None)

        ' close the stream
        stream.Close()

        Return output
    End Function


    Public Enum LoadMode
        ' Adds every stored control to the container
        CreateAllControls

        ' Adds the controls that are missing and loads the settings into the existing ones
        DontCreateExistingControls
        ' Adds only the controls whose name already exists in the container
        OnlyCreateExistingControls
        ' A stored template over a panel that already holds its default controls
        UserDefault = DontCreateExistingControls
        ' A stored template drawn on an empty panel
        Preview = CreateAllControls
        ' A patron's card laid out on an empty panel, for printing (Patron's card batch)
        Data = CreateAllControls
        ' A patron's card laid out on an empty panel, for its preview
        All = CreateAllControls
    End Enum

    Public Shared Sub LoadLayout(ByVal instance As Control, ByVal input As String, ByVal Mode As LoadMode)
        ' First, convert the input string into a memory stream
        Dim stream As New MemoryStream(Convert.FromBase64String(input))

        ' Next, deserialize the data
        Dim formatter As IFormatter = New BinaryFormatter()
        Dim ctrls As List(Of ControlInfo) = CType(formatter.Deserialize(stream), List(Of ControlInfo))

        ' Now, load the properties into the control
        Dim NewControl As Control
        Dim kvp As KeyValuePair(Of String, Object)

        ' First, the main control
        With ctrls(0)
            ' Load this controls properties
            For Each kvp In .Properties
                .ControlType.GetProperty(kvp.Key).SetValue(instance, kvp.Value, Nothing)
            Next
        End With

        For C As Integer = 1 To ctrls.Count - 1
            With ctrls(C)
                ' First, Create a control
                NewControl = Activator.CreateInstance(.ControlType, True)

                ' Load its settings
                For Each kvp In .Properties
                    .ControlType.GetProperty(kvp.Key).SetValue(NewControl, kvp.Value, Nothing)
                Next

                ' Now add it to the control
                Select Case Mode
                    Case LoadMode.DontCreateExistingControls
                        If Not instance.Controls.ContainsKey(NewControl.Name) Then
                            instance.Controls.Add(NewControl)
                        Else
                            Dim cCurrent As Control = instance.Controls(NewControl.Name)

                            For Each kvp In .Properties
                                cCurrent.GetType.GetProperty(kvp.Key).SetValue(cCurrent, kvp.Value, Nothing)
                            Next
                        End If
                    Case LoadMode.CreateAllControls
                        instance.Controls.Add(NewControl)
                    Case LoadMode.OnlyCreateExistingControls
                        If instance.Controls.ContainsKey(NewControl.Name) Then
                            instance.Controls.Add(NewControl)
                        End If
                End Select
            End With
        Next
    End Sub


End Class
