#include "main.h"
#include "uart.h"

void UART_INIT(unsigned long baud)
{
	unsigned int ubrr = (unsigned int)((F_CPU / 16 + baud / 2) / baud - 1);
	UBRRH = (unsigned char)(ubrr >> 8);
	UBRRL = (unsigned char)ubrr;
	UCSRB = (1 << RXEN) | (1 << TXEN);
	UCSRC = (1 << URSEL) | (1 << UCSZ1) | (1 << UCSZ0);
}

char UART_GETCHAR(void)
{
	while (!(UCSRA & (1 << RXC)))
		;
	return UDR;
}

void UART_PUTCHAR(char c)
{
	while (!(UCSRA & (1 << UDRE)))
		;
	UDR = c;
}

void UART_PRINT(const char *text)
{
	while (*text)
		UART_PUTCHAR(*text++);
}
