''' <summary>
''' Fills twenty exam task rows in the shared two-dimensional ShikenInfo table, all under one slot,
''' as a single procedure that runs straight through with no loop or branch. For each row it writes
''' the header fields, then both subtask entries in a fixed field order, then advances the row
''' counter before the next row. The rows differ only in the workbook name they point to. The
''' instruction text, subtask count, labels, rank, SyouTask and scores are identical in every row.
''' Nothing here reads the table back or checks what it held before, so a call replaces whatever
''' those twenty rows contained.
''' </summary>
Module QuestionX

    ''' <summary>
    ''' Writes twenty task rows, second index 0 through 19, under the fixed first index 9998 of
    ''' ShikenInfo. Nothing is read or returned. ShikenInfo must accept that first index and second
    ''' indices up to 19, and every row's QuestionInfo must already hold entries 0 and 1. Otherwise
    ''' the first bad access throws and leaves the rows written before it in place. Every listed
    ''' field is assigned on each call, so running this again overwrites the same twenty rows
    ''' instead of adding more.
    ''' </summary>
    Sub SetQuestionX()
        ' Int16 holds values up to 32767, so 9998 fits. A slot number above that would need a
        ' wider type here.
        Dim SCount As Int16 = 9998 'for Shinsa

        ' i is the second index for every assignment in a block. It advances only after all of
        ' that block's fields are set, because moving an increment up would split one task across
        ' two rows.
        Dim i As Int16 = 0

        ' The zero-padded file number is i + 1. For example, i = 0 gives e0X-01.xlsx and i = 19
        ' gives e0X-20.xlsx. Keep that pairing if blocks are moved or inserted.
        ShikenInfo(SCount, i).QuestionFile = "e0X-01.xlsx"
        ' The instruction asks for two operations. That matches SetsumonCount = 2 and the two
        ' QuestionInfo entries below, so the three must change together.
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ' SetsumonCount equals the number of QuestionInfo entries filled for this row, here
        ' entries 0 and 1.
        ShikenInfo(SCount, i).SetsumonCount = 2
        ' Labels use full-width digits followed by an ideographic space and are numbered index +
        ' 1, so entry 0 is "１．" and entry 1 is "２．".
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ' Keywords are set to Nothing explicitly rather than left untouched, so nothing from an
        ' earlier fill of this row carries over. The same holds for the ContextID and Skill fields
        ' that follow.
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ' Keyword2 is cleared just like Keyword1, so no subtask written by this procedure carries
        ' a keyword in either slot.
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ' Both context IDs are written as 0 in every row of this procedure, so a reader of these
        ' fields gets zero here and never a per-task value.
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ' Skill gets the empty string while the keywords get Nothing, so a reference test for
        ' Nothing treats the two kinds of field differently even though both are left blank.
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ' Both entries of all twenty rows use the same rank letter, so this data set puts every
        ' subtask in one rank.
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ' SyouTask is 1 on entry 0 and also on entry 1, so it does not number the subtasks. Only
        ' the QuestionInfo index and the label differ between the two entries.
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ' Each entry carries Point1 = 1. The Point1 values therefore add up to 2 per task and to
        ' 40 over the twenty tasks.
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ' Entry 1 sets exactly the same fields as entry 0. A field added to one entry belongs on
        ' both, so that every subtask in the row has the same shape.
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ' Entry 1's context IDs are zero like entry 0's. Changing only one entry would make the
        ' two subtasks of a row differ in a way no other row does.
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ' Rank A again, so both subtasks of the row share one rank.
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' With this line the row holds Point1 values 1 and 1, so row 0 totals 1 + 1 = 2 points.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        ' Move to the next row only after every field of this row has been written.
        i += 1

        ' Row i = 1 is written at ShikenInfo(9998, 1) and paired with workbook 02. The block
        ' repeats the first row field for field, so the whole row is overwritten and none of its
        ' fields is left over from before.
        ShikenInfo(SCount, i).QuestionFile = "e0X-02.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ' SetsumonCount stays 2 here as well. A row changed to three operations would need a third
        ' QuestionInfo entry, its own label, and a matching count.
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ' Entry 0 of row 1 scores one point, the same as entry 0 of row 0.
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' After this line rows 0 and 1 are complete, and their Point1 values sum to 2 + 2 = 4.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        ' i becomes 2 here, and 2 + 1 = 3 gives workbook 03 for the next block.
        i += 1

        ' Third row, ShikenInfo(9998, 2). No block reads another, so blocks can be reordered as
        ' long as each file number still equals i + 1 at its new position.
        ShikenInfo(SCount, i).QuestionFile = "e0X-03.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ' The entry 0 label is written separately in each row rather than shared, so changing the
        ' label style means editing it in all twenty rows.
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' The running Point1 total after rows 0 to 2 is 3 × 2 = 6.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        i += 1

        ' Row i = 3, workbook 04. It writes the same header and entry fields in the same order as
        ' the rows above it.
        ShikenInfo(SCount, i).QuestionFile = "e0X-04.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ' Skill is empty again. Every Skill written by this procedure is the empty string, never
        ' Nothing.
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        ' i moves to 4. The Int16 counter reaches at most 19 in this procedure, far below its
        ' 32767 limit.
        i += 1

        ' Row i = 4, workbook 05, the fifth of the twenty rows.
        ShikenInfo(SCount, i).QuestionFile = "e0X-05.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' Rows 0 to 4 are now complete, with 5 × 2 = 10 points in total.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        i += 1

        ' Row i = 5, workbook 06. Its instruction text and subtask count match every other row.
        ShikenInfo(SCount, i).QuestionFile = "e0X-06.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ' SyouTask is 1 here too. No row in this procedure uses any other SyouTask value on either
        ' entry.
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        ' After this increment i = 6, which pairs with workbook 07 in the next block.
        i += 1

        ' Row i = 6, workbook 07. Only the QuestionFile string on this line separates it from its
        ' neighbours.
        ShikenInfo(SCount, i).QuestionFile = "e0X-07.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' Seven rows are done, giving 7 × 2 = 14 points so far.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        i += 1

        ' Row i = 7, workbook 08.
        ShikenInfo(SCount, i).QuestionFile = "e0X-08.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ' Rank A for entry 0 of row 7, the same as in every earlier row.
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        ' i becomes 8, which points the next block at row 8 and workbook 09.
        i += 1

        ' Row i = 8 writes workbook 09, the last file number that needs a leading zero to reach
        ' two digits.
        ShikenInfo(SCount, i).QuestionFile = "e0X-09.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' Rows 0 to 8 total 9 × 2 = 18 points.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        i += 1

        ' Row i = 9. Here i + 1 = 10, so from this row on the two-digit file number has no leading
        ' zero.
        ShikenInfo(SCount, i).QuestionFile = "e0X-10.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' Halfway point: ten rows are written, holding 10 × 2 = 20 points.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        i += 1

        ' Row i = 10, workbook 11. This is the first row whose second index has two digits.
        ShikenInfo(SCount, i).QuestionFile = "e0X-11.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        ' i moves from 10 to 11 for the twelfth row.
        i += 1

        ' Row i = 11, workbook 12.
        ShikenInfo(SCount, i).QuestionFile = "e0X-12.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' Twelve rows are complete, holding 12 × 2 = 24 points.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        i += 1

        ' Row i = 12, workbook 13.
        ShikenInfo(SCount, i).QuestionFile = "e0X-13.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ' Entry 0 of row 12 scores one point, keeping the per-row total at 2.
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        i += 1

        ' Row i = 13, workbook 14.
        ShikenInfo(SCount, i).QuestionFile = "e0X-14.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' Fourteen rows are complete, holding 14 × 2 = 28 points.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        i += 1

        ' Row i = 14, workbook 15. The instruction text on the next line is still identical to the
        ' first row's.
        ShikenInfo(SCount, i).QuestionFile = "e0X-15.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        ' i becomes 15, which leaves five rows to write.
        i += 1

        ' Row i = 15, workbook 16.
        ShikenInfo(SCount, i).QuestionFile = "e0X-16.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' Sixteen rows are complete, holding 16 × 2 = 32 points.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        i += 1

        ' Row i = 16, workbook 17.
        ShikenInfo(SCount, i).QuestionFile = "e0X-17.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        ' i moves to 17, leaving three rows.
        i += 1

        ' Row i = 17, workbook 18.
        ShikenInfo(SCount, i).QuestionFile = "e0X-18.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' Eighteen rows are complete, holding 18 × 2 = 36 points.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        i += 1

        ' Row i = 18, workbook 19, the second-to-last row.
        ShikenInfo(SCount, i).QuestionFile = "e0X-19.xlsx"
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' Nineteen rows are complete, holding 19 × 2 = 38 points. The last row adds the final 2 to
        ' reach 40.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1
        ' This is the final increment, taking i from 18 to 19 for the closing block.
        i += 1

        ' This is the last row, with i = 19, which matches file number 20.
        ShikenInfo(SCount, i).QuestionFile = "e0X-20.xlsx"
        ' If ShikenInfo's second dimension ends below 19, the line above is where the call stops,
        ' with rows 0 to 18 already fully written.
        ShikenInfo(SCount, i).Question = "次の2つの操作を実行してください。"
        ' Two subtasks again, so the SetsumonCount values sum to 20 × 2 = 40 across the rows,
        ' equal to the Point1 total because each entry scores 1.
        ShikenInfo(SCount, i).SetsumonCount = 2
        ShikenInfo(SCount, i).QuestionInfo(0).Question = "１．　"
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(0).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(0).Rank = "A"
        ' SyouTask is 1 on the final row's entry 0, as in every other row.
        ShikenInfo(SCount, i).QuestionInfo(0).SyouTask = 1
        ShikenInfo(SCount, i).QuestionInfo(0).Point1 = 1
        ShikenInfo(SCount, i).QuestionInfo(1).Question = "２．　"
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword1 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).Keyword2 = Nothing
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID1 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).ContextID2 = 0
        ShikenInfo(SCount, i).QuestionInfo(1).Skill = ""
        ShikenInfo(SCount, i).QuestionInfo(1).Rank = "A"
        ' This is the last SyouTask write. The Point1 assignment after it gives entry 1 of row 19
        ' the same shape as every other entry.
        ShikenInfo(SCount, i).QuestionInfo(1).SyouTask = 1
        ' No i += 1 follows the final entry, so i ends at 19. A twenty-first task needs an
        ' increment added after this block, and ShikenInfo must then accept index 20.
        ShikenInfo(SCount, i).QuestionInfo(1).Point1 = 1

    End Sub


End Module
