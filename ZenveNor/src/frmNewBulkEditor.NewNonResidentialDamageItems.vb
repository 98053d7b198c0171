' Works out a cost total for seven non-residential building components from their damage
' percentages and the replacement cost, as part of the bulk editor form. The method first takes
' percentDamaged values from the working list, then splits the replacement cost into per-component
' shares rounded to cents. Any rounding gap between those shares and the replacement cost goes to
' a single component. Each share is then weighted by its component's percentage argument and added
' to the result.
Imports BELMETEC
Imports ZenveNor.Session
Imports Infragistics.Win.UltraWinGrid
Imports ZenveNor.DTIFloodImportExportUtilities
Imports Infragistics.Win.UltraWinToolbars
Imports ZenveNor.UTIL
Imports System.Data.OleDb
Imports ZenveNor.DTIFloodSession
Partial Public Class frmNewBulkEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the sum of each component's cost share times its matching percentage argument
    ''' divided by 100. It reads only items 0 through 6 of theDamageItems by index, so that list
    ''' needs at least seven entries; an index error in the final loop is not caught.
    ''' </summary>
    Private Function makeNewDamageItemsNonRes(ByVal FromHandleAdjustments As Boolean, ByVal theDamageItems As ArrayList, ByVal workingDamages As ArrayList, ByVal replacementCost As Double, ByVal foundation As Double, ByVal superstructure As Double, ByVal roofCovering As Double, ByVal plumbing As Double, ByVal electrical As Double, ByVal interiors As Double, ByVal hvac As Double) As Double
        Dim fromLargest As Boolean
        Dim largestDamage As String
        Dim remainder As Double
        Dim theReturnList As New ArrayList

        largestDamage = String.Empty
        fromLargest = False

        Dim totalRemoval As Double = 0
        Dim theSum As Double

        ' When FromHandleAdjustments is False nothing is computed, and the function returns 0.
        If FromHandleAdjustments = True Then
            ' For each pair of items with equal Damage, percentDamaged is taken from
            ' workingDamages; if several working items share a name, the last one wins.
            For Each temp As BELMETEC.CALMEVIO.BELMETEC.DamageItem In theDamageItems
                For Each temp2 As BELMETEC.CALMEVIO.BELMETEC.DamageItem In workingDamages
                    If temp.Damage = temp2.Damage Then
                        temp.percentDamaged = temp2.percentDamaged
                    End If
                Next
            Next

            ' Any exception while sizing the remainder is swallowed. remainder and largestDamage
            ' keep whatever values they had reached, and the final loop still runs.
            Try
                'initialize the replacement value
                Dim initialReplacementValue As Double = replacementCost
                'loop through the damages and sum the percentage multiplied by the replacement cost rounded to 2 places
                For x As Integer = 0 To 6
                    ' PercentMultiplier is rounded to one decimal and each share to cents, so the
                    ' seven shares need not add up exactly to replacementCost.
                    Dim percentMultiplier As Double = Format(Math.Round(theDamageItems(x).PercentMultiplier, 1), "0.0")
                    Dim tempSum As Double = Math.Round((percentMultiplier / 100) * replacementCost, 2)
                    If tempSum.ToString.Length > 0 Then
                        theSum = theSum + tempSum
                    End If
                Next
                'subtract the replacement cost from the total to get the remainder
                remainder = Math.Round(theSum - initialReplacementValue, 2)

                'check to see if the remainder is not zero
                If remainder <> 0 Then

                    'check to see if remainder is greater than zero and if it is then adjust the largest damage
                    If remainder > 0 Then

                        ' theSum is reused here as the running maximum. The strict comparison
                        ' keeps the earliest index on ties. Example: replacementCost 1000 with
                        ' every multiplier 14.3 gives shares of 143.00, a sum of 1001.00 and a
                        ' remainder of 1.00; index 0 is chosen and later becomes 142.00.
                        Dim largestIndex As Integer

                        'loop through the damage items and find the largest damage by percentage and look for that item
                        For x As Integer = 0 To 6

                            Dim percentMultiplier As Double = Format(Math.Round(theDamageItems(x).PercentMultiplier, 1), "0.0")
                            Dim tempSum As Double = Math.Round((percentMultiplier / 100) * replacementCost, 2)

                            If tempSum.ToString.Length > 0 Then
                                If x = 0 Then
                                    largestIndex = x
                                    theSum = tempSum
                                ElseIf theSum < tempSum Then
                                    largestIndex = x
                                    theSum = tempSum
                                End If

                            End If

                        Next
                        largestDamage = theDamageItems(largestIndex).Damage
                        ' fromLargest is False on both branches, so the final loop always
                        ' subtracts remainder from the chosen share.
                        fromLargest = False

                    Else

                        Dim smallestIndex As Integer

                        ' Item 0 always seeds the search, even when its share is zero. A later
                        ' item replaces it only if its share is positive and smaller.
                        For x As Integer = 0 To 6

                            Dim percentMultiplier As Double = Format(Math.Round(theDamageItems(x).PercentMultiplier, 1), "0.0")
                            Dim tempSum As Double = Math.Round((percentMultiplier / 100) * replacementCost, 2)

                            If tempSum.ToString.Length > 0 Then
                                If x = 0 Then
                                    smallestIndex = x
                                    theSum = tempSum
                                ElseIf theSum > tempSum And tempSum > 0 Then
                                    smallestIndex = x
                                    theSum = tempSum
                                End If

                            End If
                        Next

                        largestDamage = theDamageItems(smallestIndex).Damage
                        ' remainder is negative here, so subtracting it adds the shortfall.
                        fromLargest = False

                    End If

                End If
            Catch ex As Exception

            End Try

            ' Shares are recomputed with the same rounding as above. Only the chosen component
            ' absorbs the remainder, so the adjusted shares add up to replacementCost. When
            ' remainder is zero, largestDamage stays empty and no share is adjusted.
            For x As Integer = 0 To 6

                Dim percentMultiplier As Double = Format(Math.Round(theDamageItems(x).PercentMultiplier, 1), "0.0")
                Dim tempSum As Double = Math.Round((percentMultiplier / 100) * replacementCost, 2)

                ' Damage names must match these literals exactly. Items with any other name,
                ' including an empty one, add nothing to totalRemoval.
                Select Case theDamageItems(x).Damage
                    Case "Foundation"
                        If largestDamage = "Foundation" Then
                            If fromLargest = True Then
                                tempSum = tempSum + remainder
                            Else
                                tempSum = tempSum - remainder
                            End If
                        End If
                        ' Each component's share is scaled by its own percentage argument; for
                        ' example, a 142.00 share with foundation 50 adds 71.00.
                        totalRemoval = totalRemoval + (tempSum * (foundation / 100))
                    Case "Superstructure"
                        If largestDamage = "Superstructure" Then
                            If fromLargest = True Then
                                tempSum = tempSum + remainder
                            Else
                                tempSum = tempSum - remainder
                            End If
                        End If
                        totalRemoval = totalRemoval + (tempSum * (superstructure / 100))
                    Case "Roof Covering"
                        If largestDamage = "Roof Covering" Then
                            If fromLargest = True Then
                                tempSum = tempSum + remainder
                            Else
                                tempSum = tempSum - remainder
                            End If
                        End If
                        totalRemoval = totalRemoval + (tempSum * (roofCovering / 100))
                    Case "Plumbing"
                        If largestDamage = "Plumbing" Then
                            If fromLargest = True Then
                                tempSum = tempSum + remainder
                            Else
                                tempSum = tempSum - remainder
                            End If
                        End If
                        totalRemoval = totalRemoval + (tempSum * (plumbing / 100))
                    Case "Electrical"
                        If largestDamage = "Electrical" Then
                            If fromLargest = True Then
                                tempSum = tempSum + remainder
                            Else
                                tempSum = tempSum - remainder
                            End If
                        End If
                        totalRemoval = totalRemoval + (tempSum * (electrical / 100))
                    Case "Interiors"
                        If largestDamage = "Interiors" Then
                            If fromLargest = True Then
                                tempSum = tempSum + remainder
                            Else
                                tempSum = tempSum - remainder
                            End If
                        End If
                        totalRemoval = totalRemoval + (tempSum * (interiors / 100))
                    Case "HVAC"
                        If largestDamage = "HVAC" Then
                            If fromLargest = True Then
                                tempSum = tempSum + remainder
                            Else
                                tempSum = tempSum - remainder
                            End If
                        End If
                        totalRemoval = totalRemoval + (tempSum * (hvac / 100))
                    Case ""
                End Select
            Next

        End If
        ' The result is never rounded here, so it can carry more than two decimals.
        Return totalRemoval
    End Function

End Class
