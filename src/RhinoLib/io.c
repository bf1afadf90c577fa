#include "main.h"
#include "io.h"

void PINMODE(unsigned char pin, unsigned char output)
{
	if (output)
		DDRA |= (1 << (pin & 7));
	else
		DDRA &= ~(1 << (pin & 7));
}

void DIGITALWRITE(unsigned char pin, unsigned char value)
{
	if (value)
		PORTA |= (1 << (pin & 7));
	else
		PORTA &= ~(1 << (pin & 7));
}

unsigned char DIGITALREAD(unsigned char pin)
{
	return (PINA & (1 << (pin & 7))) ? 1 : 0;
}
