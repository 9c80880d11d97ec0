Option Compare Text

Module modBitFunctions

    'Pass in the byte.  "IntBit" is 0-7.  If bit is set, returns -1, else returns 0.
    Public Function ExamineBit(ByVal intByte As Short, ByVal intBit As Short) As Short

        ' 2 ^ intBit is a Double, so intBit must be 0 to 14 for the mask to fit in a Short; 15
        ' overflows.
        Dim IntMask As Short = 2 ^ intBit 'create mask
        ' The comparison gives a Boolean, and storing it in a Short turns True into -1 and False
        ' into 0.
        ExamineBit = (intByte And IntMask) > 0 'determine if Mask is turned on
    End Function


    'Pass in the byte.  "IntBit" is 0-7.  Bit is cleared to 0.
    Public Sub ClearBit(ByRef intByte As Short, ByRef intBit As Short)

        Dim IntMask As Short = 2 ^ intBit 'create mask
        ' Not on the Short mask keeps every other bit, including the upper byte.
        intByte = intByte And Not IntMask 'Clear the bit
    End Sub


    'Pass in the byte.  "IntBit" is 0-7.  Bit is set to 1.
    Public Sub SetBit(ByRef intByte As Short, ByRef intBit As Short)

        Dim IntMask As Short = 2 ^ intBit 'create mask
        intByte = intByte Or IntMask 'Set the bit
    End Sub


    'Pass in the byte.  "IntBit" is 0-7.  Bit is toggled.
    Public Sub ToggleBit(ByRef intByte As Short, ByRef intBit As Short)

        Dim IntMask As Short = 2 ^ intBit 'create mask
        intByte = intByte Xor IntMask 'Toggle the bit
    End Sub


    'Returns array of 32 bits.  Index 0 through 7 = byt0 bits
    Public Function ConvBytsToBitArr(ByRef byt0 As Byte, ByRef byt1 As Byte, ByRef byt2 As Byte, ByRef byt3 As Byte) As Byte()

        Dim bytArrOfBits(0 To 31) As Byte
        Dim bytTempSingleByte As Byte
        Dim bytPwrOfTwo As Byte
        Dim bytCntr0 As Byte, bytCntr1 As Byte

        For bytCntr0 = 0 To 3

            Select Case bytCntr0
                Case Is = 3
                    bytTempSingleByte = byt3
                Case Is = 2
                    bytTempSingleByte = byt2
                Case Is = 1
                    bytTempSingleByte = byt1
                Case Is = 0
                    bytTempSingleByte = byt0
            End Select

            For bytCntr1 = 0 To 7
                bytPwrOfTwo = CByte(2 ^ bytCntr1)

                If (bytTempSingleByte And bytPwrOfTwo) > 0 Then
                    ' Bit n of byte k goes to index 8*k + n; for example, byt1 bit 2 goes to index
                    ' 10.
                    bytArrOfBits(8 * bytCntr0 + bytCntr1) = 1
                Else
                    bytArrOfBits(8 * bytCntr0 + bytCntr1) = 0
                End If

            Next


        Next

        Return bytArrOfBits

    End Function

    'Returns array of 32 bools.  Index 0 through 7 = byt0 bits
    Public Function ConvBytesToBoolArr(ByRef byt0 As Byte, ByRef byt1 As Byte, ByRef byt2 As Byte, ByRef byt3 As Byte) As Boolean()

        Dim blnArrOfBits(0 To 31) As Boolean
        Dim bytTempSingleByte As Byte
        Dim bytPwrOfTwo As Byte
        Dim bytCntr0 As Byte, bytCntr1 As Byte

        For bytCntr0 = 0 To 3

            Select Case bytCntr0
                Case Is = 3
                    bytTempSingleByte = byt3
                Case Is = 2
                    bytTempSingleByte = byt2
                Case Is = 1
                    bytTempSingleByte = byt1
                Case Is = 0
                    bytTempSingleByte = byt0
            End Select

            For bytCntr1 = 0 To 7
                bytPwrOfTwo = CByte(2 ^ bytCntr1)

                If (bytTempSingleByte And bytPwrOfTwo) > 0 Then
                    blnArrOfBits(8 * bytCntr0 + bytCntr1) = True
                Else
                    blnArrOfBits(8 * bytCntr0 + bytCntr1) = False
                End If

            Next


        Next

        Return blnArrOfBits

    End Function


    'Pass in an array of bits, integer values.  Must pass in array of 32 bits.
    'Index 0 thru 7 correspond to byt0's bits.
    Public Function ConvertBitArrToByts(ByRef bytArrOfBits() As Byte) As Byte()

        Dim bytArrOfByts(0 To 3) As Byte
        Dim bytCntr1 As Byte, bytCntr2 As Byte
        Dim bytTempPwrOfTwo As Byte

        For bytCntr1 = 0 To 3
            For bytCntr2 = 0 To 7

                ' Any nonzero element counts as a set bit, and the array needs at least 32
                ' elements.
                If bytArrOfBits(8 * bytCntr1 + bytCntr2) > 0 Then
                    bytTempPwrOfTwo = CByte(2 ^ bytCntr2)
                Else
                    bytTempPwrOfTwo = 0
                End If

                ' The new array starts at zero, so the Or only adds bits.
                bytArrOfByts(bytCntr1) = bytArrOfByts(bytCntr1) Or bytTempPwrOfTwo


            Next

        Next
        Return bytArrOfByts

    End Function


    'Assume that byt0 to byt3 are LSB to MSB.
    Public Function ConvertBytsToVnt(ByRef byt0 As Byte, ByRef byt1 As Byte, ByRef byt2 As Byte, ByRef byt3 As Byte) As Object

        ' The powers of two are Doubles, so the result is a Double from 0 to 4294967295 and never
        ' negative; {2, 1, 0, 0} gives 258.
        Dim vntTmp As Object = 2 ^ 24 * byt3
        vntTmp = vntTmp + 2 ^ 16 * byt2
        vntTmp = vntTmp + 2 ^ 8 * byt1
        vntTmp = vntTmp + 2 ^ 0 * byt0
        Return vntTmp

    End Function


    'Assume that vnt is decimal, convert to 4 bytes.
    'The array of returned bytes bytArrOfBytes() are based on LSB to MSB of the decimal value
    Public Function ConvertVntToByts(ByVal vnt As Object) As Byte()
        Dim bytArrOfByts(0 To 3) As Byte 'Return value
        Dim bytArrOfBits(0 To 31) As Byte 'bits in the bytes representing the number, bit 0 = LSB
        Dim arr_indx As Short 'bit of the number

        'Start from the MSB, set bit/byte indecies of array, i.e. r(x, y), to one if the current value (vnt)
        '    is greater than or equal to the current power of two, subtract that value from our current value, and 
        '    continue until we find our way down to the LSB.

        For arr_indx = 31 To 0 Step -1
            ' A value of 2^32 or more sets all 32 bits and the excess is dropped; a negative value
            ' gives all zeros; any fraction below 1 is left over and ignored.
            If vnt >= 2 ^ arr_indx Then
                bytArrOfBits(arr_indx) = 1
                vnt -= 2 ^ arr_indx
            Else
                bytArrOfBits(arr_indx) = 0
            End If
        Next arr_indx

        ' For example, 258 sets bits 8 and 1 and returns {2, 1, 0, 0}.
        bytArrOfByts = ConvertBitArrToByts(bytArrOfBits)

        Return bytArrOfByts

    End Function


End Module
