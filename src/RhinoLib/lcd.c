#include "main.h"
#include <util/delay.h>
#include "lcd.h"

static void lcd_nibble(unsigned char value)
{
	PORTC = (PORTC & 0x0F) | (value & 0xF0);
	PORTC |= (1 << PC3);
	_delay_us(1);
	PORTC &= ~(1 << PC3);
	_delay_us(50);
}

static void lcd_write(unsigned char value, unsigned char data)
{
	if (data)
		PORTC |= (1 << PC2);
	else
		PORTC &= ~(1 << PC2);
	lcd_nibble(value);
	lcd_nibble(value << 4);
}

void LCD_INIT(unsigned char mode)
{
	/* PC2 to PC5 are the JTAG pins: JTAG is switched off (two writes within four cycles). */
	MCUCSR = (1 << JTD);
	MCUCSR = (1 << JTD);
	DDRC |= 0xFC;
	PORTC &= ~((1 << PC2) | (1 << PC3));
	_delay_ms(40);
	lcd_nibble(0x30);
	_delay_ms(5);
	lcd_nibble(0x30);
	_delay_us(150);
	lcd_nibble(0x30);
	lcd_nibble(0x20);
	lcd_write(0x28, 0);
	lcd_write(LCD_DISP_OFF, 0);
	LCD_CLRSCR();
	lcd_write(0x06, 0);
	lcd_write(mode, 0);
}

void LCD_CLRSCR(void)
{
	lcd_write(0x01, 0);
	_delay_ms(2);
}

void LCD_HOME_POS(void)
{
	lcd_write(0x02, 0);
	_delay_ms(2);
}

/* x is the character (from 0), y the line (1 or 2). */
void LCD_GOTOXY(unsigned char x, unsigned char y)
{
	lcd_write((y >= 2 ? 0xC0 : 0x80) + x, 0);
}

void LCD_PUTC(char c)
{
	lcd_write(c, 1);
}

void LCD_PRINT(const char *text)
{
	while (*text)
		LCD_PUTC(*text++);
}
