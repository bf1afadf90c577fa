#include "main.h"
#include "adc.h"

void ADCINIT(void)
{
	ADMUX = 0;
	ADCSRA = (1 << ADEN) | (1 << ADPS2) | (1 << ADPS1) | (1 << ADPS0);
}

unsigned int GETADC(unsigned char ch)
{
	ADMUX = ch & 0x07;
	ADCSRA |= (1 << ADSC);
	while (ADCSRA & (1 << ADSC))
		;
	return ADC;
}
