' Fills three lookup tables of bit-timing numbers and loads the CAN setting dropdowns as one
' initialisation step of formRemote, a Windows Forms form. The headings label the tables classic
' CAN, CAN FD arbitration and CAN FD data. CAN_Setting_Init writes three form-level Integer
' arrays, each indexed by a rate block, one of six rows and one of four fields. It then appends
' the choices to CAN_BaudRate_1, Sampling_1, CAN_BaudRate_2, Sampling_2, cmbTerminator and
' cmbPOFF, and hides CANFrame last. The arrays must already be allocated before the call, and the
' method should run once per form instance because every list is filled with Items.Add, which
' appends.
Partial Class formRemote
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every cell is set from a literal, so nothing is computed and nothing is read back from the
    ''' controls; the tables hold exactly these numbers after each call. Each table must already be
    ''' allocated with bounds covering every index written here: at least (3, 5, 3) for the first
    ''' two tables and (4, 5, 3) for the data table. Otherwise the first out-of-range write throws
    ''' IndexOutOfRangeException, and every later cell and every dropdown fill is skipped.
    ''' </summary>
    Private Sub CAN_Setting_Init()
        ' Loop counter used only for the cmbPOFF fill below, running from 0 to 127 inclusive.
        Dim r As Integer

        '=============================================================================================================================================
        ' CAN2.0A
        '-------------------------------------------------------------------------------
        ' Baudrate, Sample Point, Resync Width, Number of time quanta in prop and phase
        '-------------------------------------------------------------------------------
        ' 125Kbps (8MHz)
        '-------------------------------------------------------------------------------
        CAN_Baudrate_Pattern(0, 0, 0) = 10
        ' Classic CAN table, rate block 0, whose row 0 begins with field 0 = 10 on the line above.
        ' In every block of this table, field 0 rises by one per row (10 to 15) while field 1
        ' falls by one (7 to 2), so their sum stays 17 in all six rows. Field 2 is 1 everywhere.
        ' The six rows match in count the six percentages later added to Sampling_1.
        CAN_Baudrate_Pattern(0, 0, 1) = 7
        CAN_Baudrate_Pattern(0, 0, 2) = 1
        CAN_Baudrate_Pattern(0, 0, 3) = 15
        CAN_Baudrate_Pattern(0, 1, 0) = 11
        CAN_Baudrate_Pattern(0, 1, 1) = 6
        CAN_Baudrate_Pattern(0, 1, 2) = 1
        CAN_Baudrate_Pattern(0, 1, 3) = 15
        CAN_Baudrate_Pattern(0, 2, 0) = 12
        CAN_Baudrate_Pattern(0, 2, 1) = 5
        CAN_Baudrate_Pattern(0, 2, 2) = 1
        CAN_Baudrate_Pattern(0, 2, 3) = 15
        CAN_Baudrate_Pattern(0, 3, 0) = 13
        CAN_Baudrate_Pattern(0, 3, 1) = 4
        CAN_Baudrate_Pattern(0, 3, 2) = 1
        CAN_Baudrate_Pattern(0, 3, 3) = 15
        CAN_Baudrate_Pattern(0, 4, 0) = 14
        CAN_Baudrate_Pattern(0, 4, 1) = 3
        CAN_Baudrate_Pattern(0, 4, 2) = 1
        CAN_Baudrate_Pattern(0, 4, 3) = 15
        CAN_Baudrate_Pattern(0, 5, 0) = 15
        CAN_Baudrate_Pattern(0, 5, 1) = 2
        CAN_Baudrate_Pattern(0, 5, 2) = 1
        CAN_Baudrate_Pattern(0, 5, 3) = 15

        ' 250Kbps (8MHz)
        '-------------------------------------------------------------------------------
        CAN_Baudrate_Pattern(1, 0, 0) = 10
        ' Block 1 repeats block 0's first three fields and changes only field 3, which is constant
        ' within a block. Across blocks 0 to 3, field 3 is 15, 7, 3 and 1, so field 3 plus one
        ' (16, 8, 4, 2) halves each time the labelled rate doubles. The product (field 3 + 1) ×
        ' rate therefore stays 2,000,000, for example 8 × 250,000 = 2,000,000 here.
        CAN_Baudrate_Pattern(1, 0, 1) = 7
        CAN_Baudrate_Pattern(1, 0, 2) = 1
        CAN_Baudrate_Pattern(1, 0, 3) = 7
        CAN_Baudrate_Pattern(1, 1, 0) = 11
        CAN_Baudrate_Pattern(1, 1, 1) = 6
        CAN_Baudrate_Pattern(1, 1, 2) = 1
        CAN_Baudrate_Pattern(1, 1, 3) = 7
        CAN_Baudrate_Pattern(1, 2, 0) = 12
        CAN_Baudrate_Pattern(1, 2, 1) = 5
        CAN_Baudrate_Pattern(1, 2, 2) = 1
        CAN_Baudrate_Pattern(1, 2, 3) = 7
        CAN_Baudrate_Pattern(1, 3, 0) = 13
        CAN_Baudrate_Pattern(1, 3, 1) = 4
        CAN_Baudrate_Pattern(1, 3, 2) = 1
        CAN_Baudrate_Pattern(1, 3, 3) = 7
        CAN_Baudrate_Pattern(1, 4, 0) = 14
        CAN_Baudrate_Pattern(1, 4, 1) = 3
        CAN_Baudrate_Pattern(1, 4, 2) = 1
        CAN_Baudrate_Pattern(1, 4, 3) = 7
        CAN_Baudrate_Pattern(1, 5, 0) = 15
        CAN_Baudrate_Pattern(1, 5, 1) = 2
        CAN_Baudrate_Pattern(1, 5, 2) = 1
        CAN_Baudrate_Pattern(1, 5, 3) = 7

        ' 500Kbps (8MHz)
        '-------------------------------------------------------------------------------
        CAN_Baudrate_Pattern(2, 0, 0) = 10
        ' Block 2 keeps the same first three fields as the other blocks, with field 3 = 3. The
        ' product holds: (3 + 1) × 500,000 = 2,000,000.
        CAN_Baudrate_Pattern(2, 0, 1) = 7
        CAN_Baudrate_Pattern(2, 0, 2) = 1
        CAN_Baudrate_Pattern(2, 0, 3) = 3
        CAN_Baudrate_Pattern(2, 1, 0) = 11
        CAN_Baudrate_Pattern(2, 1, 1) = 6
        CAN_Baudrate_Pattern(2, 1, 2) = 1
        CAN_Baudrate_Pattern(2, 1, 3) = 3
        CAN_Baudrate_Pattern(2, 2, 0) = 12
        CAN_Baudrate_Pattern(2, 2, 1) = 5
        CAN_Baudrate_Pattern(2, 2, 2) = 1
        CAN_Baudrate_Pattern(2, 2, 3) = 3
        CAN_Baudrate_Pattern(2, 3, 0) = 13
        CAN_Baudrate_Pattern(2, 3, 1) = 4
        CAN_Baudrate_Pattern(2, 3, 2) = 1
        CAN_Baudrate_Pattern(2, 3, 3) = 3
        CAN_Baudrate_Pattern(2, 4, 0) = 14
        CAN_Baudrate_Pattern(2, 4, 1) = 3
        CAN_Baudrate_Pattern(2, 4, 2) = 1
        CAN_Baudrate_Pattern(2, 4, 3) = 3
        CAN_Baudrate_Pattern(2, 5, 0) = 15
        CAN_Baudrate_Pattern(2, 5, 1) = 2
        CAN_Baudrate_Pattern(2, 5, 2) = 1
        CAN_Baudrate_Pattern(2, 5, 3) = 3

        ' 1Mbps (8MHz)
        '-------------------------------------------------------------------------------
        CAN_Baudrate_Pattern(3, 0, 0) = 10
        ' Block 3 is the last classic CAN block, with field 3 = 1, giving (1 + 1) × 1,000,000 =
        ' 2,000,000. The four blocks, labelled 125K, 250K, 500K and 1M, match in count and label
        ' order the four entries later added to CAN_BaudRate_1.
        CAN_Baudrate_Pattern(3, 0, 1) = 7
        CAN_Baudrate_Pattern(3, 0, 2) = 1
        CAN_Baudrate_Pattern(3, 0, 3) = 1
        CAN_Baudrate_Pattern(3, 1, 0) = 11
        CAN_Baudrate_Pattern(3, 1, 1) = 6
        CAN_Baudrate_Pattern(3, 1, 2) = 1
        CAN_Baudrate_Pattern(3, 1, 3) = 1
        CAN_Baudrate_Pattern(3, 2, 0) = 12
        CAN_Baudrate_Pattern(3, 2, 1) = 5
        CAN_Baudrate_Pattern(3, 2, 2) = 1
        CAN_Baudrate_Pattern(3, 2, 3) = 1
        CAN_Baudrate_Pattern(3, 3, 0) = 13
        CAN_Baudrate_Pattern(3, 3, 1) = 4
        CAN_Baudrate_Pattern(3, 3, 2) = 1
        CAN_Baudrate_Pattern(3, 3, 3) = 1
        CAN_Baudrate_Pattern(3, 4, 0) = 14
        CAN_Baudrate_Pattern(3, 4, 1) = 3
        CAN_Baudrate_Pattern(3, 4, 2) = 1
        CAN_Baudrate_Pattern(3, 4, 3) = 1
        CAN_Baudrate_Pattern(3, 5, 0) = 15
        CAN_Baudrate_Pattern(3, 5, 1) = 2
        CAN_Baudrate_Pattern(3, 5, 2) = 1
        CAN_Baudrate_Pattern(3, 5, 3) = 1
        '=============================================================================================================================================

        '=============================================================================================================================================
        ' CAN FD Arbitration
        '-------------------------------------------------------------------------------
        ' Baudrate, Sample Point, Resync Width, Number of time quanta in prop and phase
        '-------------------------------------------------------------------------------
        ' 500Kbps (40MHz)
        '-------------------------------------------------------------------------------
        CANFD_Arbitration_Baudrate_Pattern(0, 0, 0) = 46
        ' CAN FD arbitration table, block 0. Fields 1 and 2 are equal in every row. Fields 0 and 1
        ' step by four per row (46/31, 50/27 and so on up to 66/11), so their sum stays 77. Field
        ' 3 follows the same rule as the classic table: it is 3 here, and (3 + 1) × 500,000 =
        ' 2,000,000.
        CANFD_Arbitration_Baudrate_Pattern(0, 0, 1) = 31
        CANFD_Arbitration_Baudrate_Pattern(0, 0, 2) = 31
        CANFD_Arbitration_Baudrate_Pattern(0, 0, 3) = 3
        CANFD_Arbitration_Baudrate_Pattern(0, 1, 0) = 50
        CANFD_Arbitration_Baudrate_Pattern(0, 1, 1) = 27
        CANFD_Arbitration_Baudrate_Pattern(0, 1, 2) = 27
        CANFD_Arbitration_Baudrate_Pattern(0, 1, 3) = 3
        CANFD_Arbitration_Baudrate_Pattern(0, 2, 0) = 54
        CANFD_Arbitration_Baudrate_Pattern(0, 2, 1) = 23
        CANFD_Arbitration_Baudrate_Pattern(0, 2, 2) = 23
        CANFD_Arbitration_Baudrate_Pattern(0, 2, 3) = 3
        CANFD_Arbitration_Baudrate_Pattern(0, 3, 0) = 58
        CANFD_Arbitration_Baudrate_Pattern(0, 3, 1) = 19
        CANFD_Arbitration_Baudrate_Pattern(0, 3, 2) = 19
        CANFD_Arbitration_Baudrate_Pattern(0, 3, 3) = 3
        CANFD_Arbitration_Baudrate_Pattern(0, 4, 0) = 62
        CANFD_Arbitration_Baudrate_Pattern(0, 4, 1) = 15
        CANFD_Arbitration_Baudrate_Pattern(0, 4, 2) = 15
        CANFD_Arbitration_Baudrate_Pattern(0, 4, 3) = 3
        CANFD_Arbitration_Baudrate_Pattern(0, 5, 0) = 66
        CANFD_Arbitration_Baudrate_Pattern(0, 5, 1) = 11
        CANFD_Arbitration_Baudrate_Pattern(0, 5, 2) = 11
        CANFD_Arbitration_Baudrate_Pattern(0, 5, 3) = 3

        ' 1Mbps (40MHz)
        '-------------------------------------------------------------------------------
        CANFD_Arbitration_Baudrate_Pattern(1, 0, 0) = 46
        ' Block 1 copies block 0 cell for cell except field 3, which becomes 1, so (1 + 1) ×
        ' 1,000,000 = 2,000,000 keeps the same product.
        CANFD_Arbitration_Baudrate_Pattern(1, 0, 1) = 31
        CANFD_Arbitration_Baudrate_Pattern(1, 0, 2) = 31
        CANFD_Arbitration_Baudrate_Pattern(1, 0, 3) = 1
        CANFD_Arbitration_Baudrate_Pattern(1, 1, 0) = 50
        CANFD_Arbitration_Baudrate_Pattern(1, 1, 1) = 27
        CANFD_Arbitration_Baudrate_Pattern(1, 1, 2) = 27
        CANFD_Arbitration_Baudrate_Pattern(1, 1, 3) = 1
        CANFD_Arbitration_Baudrate_Pattern(1, 2, 0) = 54
        CANFD_Arbitration_Baudrate_Pattern(1, 2, 1) = 23
        CANFD_Arbitration_Baudrate_Pattern(1, 2, 2) = 23
        CANFD_Arbitration_Baudrate_Pattern(1, 2, 3) = 1
        CANFD_Arbitration_Baudrate_Pattern(1, 3, 0) = 58
        CANFD_Arbitration_Baudrate_Pattern(1, 3, 1) = 19
        CANFD_Arbitration_Baudrate_Pattern(1, 3, 2) = 19
        CANFD_Arbitration_Baudrate_Pattern(1, 3, 3) = 1
        CANFD_Arbitration_Baudrate_Pattern(1, 4, 0) = 62
        CANFD_Arbitration_Baudrate_Pattern(1, 4, 1) = 15
        CANFD_Arbitration_Baudrate_Pattern(1, 4, 2) = 15
        CANFD_Arbitration_Baudrate_Pattern(1, 4, 3) = 1
        CANFD_Arbitration_Baudrate_Pattern(1, 5, 0) = 66
        CANFD_Arbitration_Baudrate_Pattern(1, 5, 1) = 11
        CANFD_Arbitration_Baudrate_Pattern(1, 5, 2) = 11
        CANFD_Arbitration_Baudrate_Pattern(1, 5, 3) = 1

        ' 1.5Mbps ( In case Arbitration Rate is not 1.5Mbps,  This Setting is not available )            
        '-------------------------------------------------------------------------------
        CANFD_Arbitration_Baudrate_Pattern(2, 0, 0) = 0
        ' Block 2 leaves row 0 entirely zero, making it the only row in blocks 0 to 2 whose fields
        ' 0 and 1 do not sum to 77. Rows 1 to 5 repeat block 1's first three fields. Field 3 is 0
        ' in every row of this block.
        CANFD_Arbitration_Baudrate_Pattern(2, 0, 1) = 0
        CANFD_Arbitration_Baudrate_Pattern(2, 0, 2) = 0
        CANFD_Arbitration_Baudrate_Pattern(2, 0, 3) = 0
        CANFD_Arbitration_Baudrate_Pattern(2, 1, 0) = 50
        CANFD_Arbitration_Baudrate_Pattern(2, 1, 1) = 27
        CANFD_Arbitration_Baudrate_Pattern(2, 1, 2) = 27
        CANFD_Arbitration_Baudrate_Pattern(2, 1, 3) = 0
        CANFD_Arbitration_Baudrate_Pattern(2, 2, 0) = 54
        CANFD_Arbitration_Baudrate_Pattern(2, 2, 1) = 23
        CANFD_Arbitration_Baudrate_Pattern(2, 2, 2) = 23
        CANFD_Arbitration_Baudrate_Pattern(2, 2, 3) = 0
        CANFD_Arbitration_Baudrate_Pattern(2, 3, 0) = 58
        CANFD_Arbitration_Baudrate_Pattern(2, 3, 1) = 19
        CANFD_Arbitration_Baudrate_Pattern(2, 3, 2) = 19
        CANFD_Arbitration_Baudrate_Pattern(2, 3, 3) = 0
        CANFD_Arbitration_Baudrate_Pattern(2, 4, 0) = 62
        CANFD_Arbitration_Baudrate_Pattern(2, 4, 1) = 15
        CANFD_Arbitration_Baudrate_Pattern(2, 4, 2) = 15
        CANFD_Arbitration_Baudrate_Pattern(2, 4, 3) = 0
        CANFD_Arbitration_Baudrate_Pattern(2, 5, 0) = 66
        CANFD_Arbitration_Baudrate_Pattern(2, 5, 1) = 11
        CANFD_Arbitration_Baudrate_Pattern(2, 5, 2) = 11
        CANFD_Arbitration_Baudrate_Pattern(2, 5, 3) = 0

        ' 2Mbps ( In case Arbitration Rate is not 2Mbps,  This Setting is not available )            
        '-------------------------------------------------------------------------------
        CANFD_Arbitration_Baudrate_Pattern(3, 0, 0) = 0
        ' Block 3 sets only rows 3 to 5, stepping 28/9, 30/7 and 32/5, so fields 0 and 1 still sum
        ' to a constant, 37 in this block, and fields 1 and 2 stay equal. Rows 0 to 2, and field 3
        ' of every row, are left at 0.
        CANFD_Arbitration_Baudrate_Pattern(3, 0, 1) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 0, 2) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 0, 3) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 1, 0) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 1, 1) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 1, 2) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 1, 3) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 2, 0) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 2, 1) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 2, 2) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 2, 3) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 3, 0) = 28
        CANFD_Arbitration_Baudrate_Pattern(3, 3, 1) = 9
        CANFD_Arbitration_Baudrate_Pattern(3, 3, 2) = 9
        CANFD_Arbitration_Baudrate_Pattern(3, 3, 3) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 4, 0) = 30
        CANFD_Arbitration_Baudrate_Pattern(3, 4, 1) = 7
        CANFD_Arbitration_Baudrate_Pattern(3, 4, 2) = 7
        CANFD_Arbitration_Baudrate_Pattern(3, 4, 3) = 0
        CANFD_Arbitration_Baudrate_Pattern(3, 5, 0) = 32
        CANFD_Arbitration_Baudrate_Pattern(3, 5, 1) = 5
        CANFD_Arbitration_Baudrate_Pattern(3, 5, 2) = 5
        CANFD_Arbitration_Baudrate_Pattern(3, 5, 3) = 0
        '=============================================================================================================================================

        '=============================================================================================================================================
        ' CAN FD Data
        '-------------------------------------------------------------------------------
        ' Baudrate, Sample Point, Resync Width, Number of time quanta in prop and phase
        '-------------------------------------------------------------------------------
        ' 500Kbps (40MHz)
        '-------------------------------------------------------------------------------
        CANFD_Data_Baudrate_Pattern(0, 0, 0) = 10
        ' CAN FD data table, block 0. As in the arbitration table, fields 1 and 2 are equal in
        ' every row that is set. In blocks 0 and 1, fields 0 and 1 step by one per row (10/7 to
        ' 15/2) and sum to 17, the same split as the classic table.
        CANFD_Data_Baudrate_Pattern(0, 0, 1) = 7
        CANFD_Data_Baudrate_Pattern(0, 0, 2) = 7
        CANFD_Data_Baudrate_Pattern(0, 0, 3) = 1
        CANFD_Data_Baudrate_Pattern(0, 1, 0) = 11
        CANFD_Data_Baudrate_Pattern(0, 1, 1) = 6
        CANFD_Data_Baudrate_Pattern(0, 1, 2) = 6
        CANFD_Data_Baudrate_Pattern(0, 1, 3) = 1
        CANFD_Data_Baudrate_Pattern(0, 2, 0) = 12
        CANFD_Data_Baudrate_Pattern(0, 2, 1) = 5
        CANFD_Data_Baudrate_Pattern(0, 2, 2) = 5
        CANFD_Data_Baudrate_Pattern(0, 2, 3) = 1
        CANFD_Data_Baudrate_Pattern(0, 3, 0) = 13
        CANFD_Data_Baudrate_Pattern(0, 3, 1) = 4
        CANFD_Data_Baudrate_Pattern(0, 3, 2) = 4
        CANFD_Data_Baudrate_Pattern(0, 3, 3) = 1
        CANFD_Data_Baudrate_Pattern(0, 4, 0) = 14
        CANFD_Data_Baudrate_Pattern(0, 4, 1) = 3
        CANFD_Data_Baudrate_Pattern(0, 4, 2) = 3
        CANFD_Data_Baudrate_Pattern(0, 4, 3) = 1
        CANFD_Data_Baudrate_Pattern(0, 5, 0) = 15
        CANFD_Data_Baudrate_Pattern(0, 5, 1) = 2
        CANFD_Data_Baudrate_Pattern(0, 5, 2) = 2
        CANFD_Data_Baudrate_Pattern(0, 5, 3) = 1

        ' 1Mbps (40MHz)
        '-------------------------------------------------------------------------------
        CANFD_Data_Baudrate_Pattern(1, 0, 0) = 10
        ' Block 1 differs from block 0 only in field 3, which drops from 1 to 0. For these two
        ' blocks, (field 3 + 1) × rate is 1,000,000 (2 × 500,000 and 1 × 1,000,000), rather than
        ' the 2,000,000 seen in the first two tables.
        CANFD_Data_Baudrate_Pattern(1, 0, 1) = 7
        CANFD_Data_Baudrate_Pattern(1, 0, 2) = 7
        CANFD_Data_Baudrate_Pattern(1, 0, 3) = 0
        CANFD_Data_Baudrate_Pattern(1, 1, 0) = 11
        CANFD_Data_Baudrate_Pattern(1, 1, 1) = 6
        CANFD_Data_Baudrate_Pattern(1, 1, 2) = 6
        CANFD_Data_Baudrate_Pattern(1, 1, 3) = 0
        CANFD_Data_Baudrate_Pattern(1, 2, 0) = 12
        CANFD_Data_Baudrate_Pattern(1, 2, 1) = 5
        CANFD_Data_Baudrate_Pattern(1, 2, 2) = 5
        CANFD_Data_Baudrate_Pattern(1, 2, 3) = 0
        CANFD_Data_Baudrate_Pattern(1, 3, 0) = 13
        CANFD_Data_Baudrate_Pattern(1, 3, 1) = 4
        CANFD_Data_Baudrate_Pattern(1, 3, 2) = 4
        CANFD_Data_Baudrate_Pattern(1, 3, 3) = 0
        CANFD_Data_Baudrate_Pattern(1, 4, 0) = 14
        CANFD_Data_Baudrate_Pattern(1, 4, 1) = 3
        CANFD_Data_Baudrate_Pattern(1, 4, 2) = 3
        CANFD_Data_Baudrate_Pattern(1, 4, 3) = 0
        CANFD_Data_Baudrate_Pattern(1, 5, 0) = 15
        CANFD_Data_Baudrate_Pattern(1, 5, 1) = 2
        CANFD_Data_Baudrate_Pattern(1, 5, 2) = 2
        CANFD_Data_Baudrate_Pattern(1, 5, 3) = 0

        ' 1.5Mbps (40MHz)
        '-------------------------------------------------------------------------------
        CANFD_Data_Baudrate_Pattern(2, 0, 0) = 4
        ' Block 2 sets only the even rows 0, 2 and 4 (4/3, 5/2 and 6/1, each pair summing to 7),
        ' while rows 1, 3 and 5 are all zero. A row index that selects a filled row in the other
        ' tables may therefore select an all-zero row here.
        CANFD_Data_Baudrate_Pattern(2, 0, 1) = 3
        CANFD_Data_Baudrate_Pattern(2, 0, 2) = 3
        CANFD_Data_Baudrate_Pattern(2, 0, 3) = 0
        CANFD_Data_Baudrate_Pattern(2, 1, 0) = 0
        CANFD_Data_Baudrate_Pattern(2, 1, 1) = 0
        CANFD_Data_Baudrate_Pattern(2, 1, 2) = 0
        CANFD_Data_Baudrate_Pattern(2, 1, 3) = 0
        CANFD_Data_Baudrate_Pattern(2, 2, 0) = 5
        CANFD_Data_Baudrate_Pattern(2, 2, 1) = 2
        CANFD_Data_Baudrate_Pattern(2, 2, 2) = 2
        CANFD_Data_Baudrate_Pattern(2, 2, 3) = 0
        CANFD_Data_Baudrate_Pattern(2, 3, 0) = 0
        CANFD_Data_Baudrate_Pattern(2, 3, 1) = 0
        CANFD_Data_Baudrate_Pattern(2, 3, 2) = 0
        CANFD_Data_Baudrate_Pattern(2, 3, 3) = 0
        CANFD_Data_Baudrate_Pattern(2, 4, 0) = 6
        CANFD_Data_Baudrate_Pattern(2, 4, 1) = 1
        CANFD_Data_Baudrate_Pattern(2, 4, 2) = 1
        CANFD_Data_Baudrate_Pattern(2, 4, 3) = 0
        CANFD_Data_Baudrate_Pattern(2, 5, 0) = 0
        CANFD_Data_Baudrate_Pattern(2, 5, 1) = 0
        CANFD_Data_Baudrate_Pattern(2, 5, 2) = 0
        CANFD_Data_Baudrate_Pattern(2, 5, 3) = 0

        ' 2Mbps (40MHz)
        '-------------------------------------------------------------------------------
        CANFD_Data_Baudrate_Pattern(3, 0, 0) = 0
        ' Block 3 sets only row 3, with fields 0, 1 and 2 of 4, 1 and 1 (fields 0 and 1 sum to 5).
        ' Every other row stays 0.
        CANFD_Data_Baudrate_Pattern(3, 0, 1) = 0
        CANFD_Data_Baudrate_Pattern(3, 0, 2) = 0
        CANFD_Data_Baudrate_Pattern(3, 0, 3) = 0
        CANFD_Data_Baudrate_Pattern(3, 1, 0) = 0
        CANFD_Data_Baudrate_Pattern(3, 1, 1) = 0
        CANFD_Data_Baudrate_Pattern(3, 1, 2) = 0
        CANFD_Data_Baudrate_Pattern(3, 1, 3) = 0
        CANFD_Data_Baudrate_Pattern(3, 2, 0) = 0
        CANFD_Data_Baudrate_Pattern(3, 2, 1) = 0
        CANFD_Data_Baudrate_Pattern(3, 2, 2) = 0
        CANFD_Data_Baudrate_Pattern(3, 2, 3) = 0
        CANFD_Data_Baudrate_Pattern(3, 3, 0) = 4
        CANFD_Data_Baudrate_Pattern(3, 3, 1) = 1
        CANFD_Data_Baudrate_Pattern(3, 3, 2) = 1
        CANFD_Data_Baudrate_Pattern(3, 3, 3) = 0
        CANFD_Data_Baudrate_Pattern(3, 4, 0) = 0
        CANFD_Data_Baudrate_Pattern(3, 4, 1) = 0
        CANFD_Data_Baudrate_Pattern(3, 4, 2) = 0
        CANFD_Data_Baudrate_Pattern(3, 4, 3) = 0
        CANFD_Data_Baudrate_Pattern(3, 5, 0) = 0
        CANFD_Data_Baudrate_Pattern(3, 5, 1) = 0
        CANFD_Data_Baudrate_Pattern(3, 5, 2) = 0
        CANFD_Data_Baudrate_Pattern(3, 5, 3) = 0

        ' 4Mbps (100MHz) - SWX600Q
        '-------------------------------------------------------------------------------
        CANFD_Data_Baudrate_Pattern(4, 0, 0) = 1
        ' Block 4 is the only block past index 3 in any table, which is why this table alone needs
        ' a first dimension reaching 4. Only row 0 is set, to 1, 1, 1, 0; rows 1 to 5 are all
        ' zero.
        CANFD_Data_Baudrate_Pattern(4, 0, 1) = 1
        CANFD_Data_Baudrate_Pattern(4, 0, 2) = 1
        CANFD_Data_Baudrate_Pattern(4, 0, 3) = 0
        CANFD_Data_Baudrate_Pattern(4, 1, 0) = 0
        CANFD_Data_Baudrate_Pattern(4, 1, 1) = 0
        CANFD_Data_Baudrate_Pattern(4, 1, 2) = 0
        CANFD_Data_Baudrate_Pattern(4, 1, 3) = 0
        CANFD_Data_Baudrate_Pattern(4, 2, 0) = 0
        CANFD_Data_Baudrate_Pattern(4, 2, 1) = 0
        CANFD_Data_Baudrate_Pattern(4, 2, 2) = 0
        CANFD_Data_Baudrate_Pattern(4, 2, 3) = 0
        CANFD_Data_Baudrate_Pattern(4, 3, 0) = 0
        CANFD_Data_Baudrate_Pattern(4, 3, 1) = 0
        CANFD_Data_Baudrate_Pattern(4, 3, 2) = 0
        CANFD_Data_Baudrate_Pattern(4, 3, 3) = 0
        CANFD_Data_Baudrate_Pattern(4, 4, 0) = 0
        CANFD_Data_Baudrate_Pattern(4, 4, 1) = 0
        CANFD_Data_Baudrate_Pattern(4, 4, 2) = 0
        CANFD_Data_Baudrate_Pattern(4, 4, 3) = 0
        CANFD_Data_Baudrate_Pattern(4, 5, 0) = 0
        CANFD_Data_Baudrate_Pattern(4, 5, 1) = 0
        CANFD_Data_Baudrate_Pattern(4, 5, 2) = 0
        CANFD_Data_Baudrate_Pattern(4, 5, 3) = 0
        '=============================================================================================================================================

        With CAN_BaudRate_1
            ' Items.Add appends, so on an empty list these labels land at indexes 0 to 3 in this
            ' order. Calling the method a second time would add all four labels again after the
            ' first set.
            .Items.Add("125Kbps")
            .Items.Add("250Kbps")
            .Items.Add("500Kbps")
            .Items.Add("1Mbps")
        End With

        ' Six sample-point labels from 60% to 85% in 5% steps. On an empty list they occupy
        ' indexes 0 to 5, the same count as the rows in each table block.
        With Sampling_1
            .Items.Add("60%")
            .Items.Add("65%")
            .Items.Add("70%")
            .Items.Add("75%")
            .Items.Add("80%")
            .Items.Add("85%")
        End With

        ' Five rate labels, 1Mbps up to 8Mbps, appended in this order at indexes 0 to 4 when the
        ' list starts empty.
        With CAN_BaudRate_2
            .Items.Add("1Mbps")
            .Items.Add("2Mbps")
            .Items.Add("4Mbps")
            .Items.Add("5Mbps")
            .Items.Add("8Mbps")
        End With

        ' The same six labels as Sampling_1 in the same order, so both sampling lists give the
        ' same label at each index.
        With Sampling_2
            .Items.Add("60%")
            .Items.Add("65%")
            .Items.Add("70%")
            .Items.Add("75%")
            .Items.Add("80%")
            .Items.Add("85%")
        End With

        ' Three terminator choices, at indexes 0, 1 and 2 when the list starts empty. The Ω sign
        ' is part of the item text, so any code that matches these items by their text must use
        ' that same character.
        With cmbTerminator
            .Items.Add("120Ω")
            .Items.Add("60Ω")
            .Items.Add("none")
        End With

        ' Fills cmbPOFF with the numbers 0 to 127 as text, 128 items in all. When the list starts
        ' empty, each item's index equals the number it shows; for example, index 42 holds "42".
        With cmbPOFF
            ' r.ToString uses the current culture, but whole numbers from 0 to 127 have no
            ' separators, so the text is just the digits.
            For r = 0 To 127
                .Items.Add(r.ToString)
            Next r
        End With

        ' CANFrame is hidden as the final step, after every list is filled. It stays hidden until
        ' other code sets Visible back to True.
        CANFrame.Visible = False
    End Sub
End Class
