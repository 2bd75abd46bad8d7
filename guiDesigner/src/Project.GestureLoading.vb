' Builds a Gesture from an XML element by reading its optional type, tap count, touch count, name
' and direction attributes, then turning each direct "action" child into a GestureAction added to
' the gesture's action list in document order. Commands and macros named by actions are looked up
' through currentProject's GetCommand and GetMacro, so they must be loaded before gestures are
' read. An absent attribute leaves that property at the new object's default.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Xml
Imports QuameDex

Partial Public Class Project
    Implements IComparable

#Region "Properties"

#End Region

#Region "Methods"
    ''' <summary>
    '''     Load a Gesture object from XML
    ''' </summary>
    ''' <param name="theNode">The XmlElement node containing the gesture data</param>
    ''' <returns>Gesture Object</returns>
    Public Function LoadGesture(ByVal theNode As XmlElement) As Gesture
        Dim newGesture As New Gesture
        If theNode.HasAttribute("type") = True Then
            ' Only the exact lowercase "pinch" is mapped here; other values are parsed
            ' case-insensitively by enum name, and an unknown name makes Enum.Parse throw.
            If theNode.Attributes("type").Value = "pinch" Then
                newGesture.GestureType = QuameDex.Gesture.GestureTypeEnum.Pinch
            Else
                newGesture.GestureType = [Enum].Parse(GetType(Gesture.GestureTypeEnum), theNode.Attributes("type").Value, True)
            End If
        End If
        If theNode.HasAttribute("taps") = True Then
            ' CType from text to Integer throws if the attribute is not numeric.
            newGesture.Taps = CType(theNode.Attributes("taps").Value, Integer)
        End If
        If theNode.HasAttribute("touches") = True Then
            newGesture.Touches = CType(theNode.Attributes("touches").Value, Integer)
        End If
        If theNode.HasAttribute("name") = True Then newGesture.Name = theNode.Attributes("name").Value
        If theNode.HasAttribute("direction") = True Then newGesture.GestureDirection = [Enum].Parse(GetType(Gesture.GestureDirectionEnum), theNode.Attributes("direction").Value, True)

        Dim nodesToBeProcessed As XmlNodeList
        ' The relative path selects only direct children named action, not deeper descendants.
        nodesToBeProcessed = theNode.SelectNodes("./action")
        For Each tmpNode As XmlElement In nodesToBeProcessed
            Dim newAction As New GestureAction
            If tmpNode.HasAttribute("command") = True Then
                ' The command is resolved by name from the current project rather than stored as
                ' text.
                newAction.Command = currentProject.GetCommand(tmpNode.Attributes("command").Value)
            End If
            If tmpNode.HasAttribute("macro") = True Then
                newAction.Macro = currentProject.GetMacro(tmpNode.Attributes("macro").Value)
            End If
            If tmpNode.HasAttribute("js") = True Then
                newAction.Script = tmpNode.Attributes("js").Value
            End If
            If tmpNode.HasAttribute("delay") = True Then
                newAction.Delay = CType(tmpNode.Attributes("delay").Value, Integer)
            End If
            If tmpNode.HasAttribute("flip") = True Then
                newAction.PageFlip = tmpNode.Attributes("flip").Value
            End If
            If tmpNode.HasAttribute("phase") = True Then newAction.Phase = [Enum].Parse(GetType(GestureAction.GesturePhaseEnum), tmpNode.Attributes("phase").Value, True)
            If tmpNode.HasAttribute("token") = True Then
                newAction.Token = tmpNode.Attributes("token").Value
                If tmpNode.HasAttribute("target") = True Then
                    ' The first character of target picks the target type and the rest becomes the
                    ' join, so "X5" gives the type for "X" and the join "5". An empty value would
                    ' make Substring throw, and target is ignored when token is absent.
                    newAction.TokenTarget = GestureAction.GetTargetTypeEnum(tmpNode.Attributes("target").Value.Substring(0, 1))
                    newAction.TokenTargetJoin = tmpNode.Attributes("target").Value.Substring(1)
                End If
            End If
            If tmpNode.HasAttribute("j") = True Then
                ' Same split as target: the first character selects the data type and the
                ' remainder is the join.
                newAction.JoinType = GestureAction.GetDataTypeEnum(tmpNode.Attributes("j").Value.Substring(0, 1))
                newAction.Join = tmpNode.Attributes("j").Value.Substring(1)
            End If
            If tmpNode.HasAttribute("value") = True Then newAction.Value = tmpNode.Attributes("value").Value
            If tmpNode.HasAttribute("transition") = True Then newAction.Transition = tmpNode.Attributes("transition").Value
            If tmpNode.HasAttribute("subtype") = True Then newAction.TransitionSubtype = tmpNode.Attributes("subtype").Value
            ' The invariant culture makes "0.5" parse the same on every machine locale.
            If tmpNode.HasAttribute("time") = True Then newAction.TransitionTime = Double.Parse(tmpNode.Attributes("time").Value, CultureInfo.InvariantCulture)
            If tmpNode.HasAttribute("ease") = True Then
                Dim easeValue As String = tmpNode.Attributes("ease").Value
                ' These case-sensitive substring checks let "InOut" set both flags, while a value
                ' containing neither leaves both unset.
                If easeValue.Contains("In") Then
                    newAction.TransitionEaseIn = True
                End If
                If easeValue.Contains("Out") Then
                    newAction.TransitionEaseOut = True
                End If
            End If

            ' Each action is appended, so list order follows the XML order.
            newGesture.ActionList.Add(newAction)
        Next

        Return newGesture
    End Function

#End Region

#Region "Functions"

#End Region
End Class
