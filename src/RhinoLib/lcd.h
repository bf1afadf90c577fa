/* HD44780 character LCD in 4-bit mode: RS on PC2, E on PC3, D4 to D7 on PC4 to PC7. */
#define LCD_DISP_OFF 0x08
#define LCD_DISP_ON 0x0C
#define LCD_DISP_ON_BLINK 0x0D
#define LCD_DISP_ON_CURSOR 0x0E
#define LCD_DISP_ON_CURSOR_BLINK 0x0F
void LCD_INIT(unsigned char mode);
void LCD_CLRSCR(void);
void LCD_HOME_POS(void);
void LCD_GOTOXY(unsigned char x, unsigned char y);
void LCD_PUTC(char c);
void LCD_PRINT(const char *text);
