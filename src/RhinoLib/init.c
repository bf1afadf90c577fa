#include "main.h"
#include <avr/interrupt.h>
#include <util/delay.h>
#include "init.h"

void INIT(void)
{
	DDRB |= (1 << PB0) | (1 << PB1);
	DDRB &= ~(1 << PB2);
	PORTB |= (1 << PB2);
	PORTB &= ~((1 << PB0) | (1 << PB1));
	sei();
}

void LED1ON(void) { PORTB |= (1 << PB0); }
void LED1OFF(void) { PORTB &= ~(1 << PB0); }
void TOGGLELED1(void) { PORTB ^= (1 << PB0); }
void LED2ON(void) { PORTB |= (1 << PB1); }
void LED2OFF(void) { PORTB &= ~(1 << PB1); }
void TOGGLELED2(void) { PORTB ^= (1 << PB1); }
char SWITCH1ON(void) { return (PINB & (1 << PB2)) ? 0 : 1; }
char SWITCH1OFF(void) { return (PINB & (1 << PB2)) ? 1 : 0; }

void DELAYMS(unsigned int ms)
{
	while (ms--)
		_delay_ms(1);
}

void DELAYUS(unsigned int us)
{
	while (us--)
		_delay_us(1);
}
